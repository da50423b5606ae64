Imports System.Diagnostics
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Test helper: runs every test body on one UI thread that lives for the whole run, shows
''' DayViews on forms behind the evaluation notice (dismissed by pressing its button, as a user
''' would), and moves the real pointer of the X display with xdotool.
''' </summary>
Public Module Ui
    Private objMarshal As Control
    Private ReadOnly lstForms As New List(Of Form)
    Private ReadOnly objLock As New Object

    ''' <summary>How many evaluation notices have been dismissed so far.</summary>
    Public NoticeCount As Integer

    Public Sub Run(ByVal body As Action)
        SyncLock objLock
            If objMarshal Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        objMarshal = New Control
                                        objMarshal.CreateControl()
                                        ready.Set()
                                        Application.Run()
                                    End Sub)
                t.SetApartmentState(ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As IAsyncResult = objMarshal.BeginInvoke(New MethodInvoker(Sub()
                                                Try
                                                    body()
                                                Catch ex As Exception
                                                    failure = ExceptionDispatchInfo.Capture(ex)
                                                Finally
                                                    For Each frm As Form In lstForms
                                                        frm.Close()
                                                        frm.Dispose()
                                                    Next
                                                    lstForms.Clear()
                                                    Pump(100)
                                                End Try
                                            End Sub))
        ' A body that hangs, such as a paint loop that never ends, fails its test.
        If Not done.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The test body did not return.")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Shows a DayView docked Fill on a new form and dismisses the evaluation notice that its
    ''' Load shows. Errors the control reports are collected in errors; beforeShow, if given,
    ''' sets the DayView up before its form is shown.
    ''' </summary>
    Public Function ShowDayView(ByVal errors As List(Of Exception), Optional ByVal left As Integer = 0, Optional ByVal height As Integer = 600, Optional ByVal beforeShow As Action(Of DayView) = Nothing) As DayView
        Dim frm As New Form
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(left, 0)
        frm.ClientSize = New Size(450, height)
        Dim dv As New DayView
        AddHandler dv.ErrorRaised, Sub(sender, e) errors.Add(e.ex)
        dv.Dock = DockStyle.Fill
        frm.Controls.Add(dv)
        If beforeShow IsNot Nothing Then beforeShow(dv)
        Show(frm)
        Return dv
    End Function

    Public Sub Show(ByVal frm As Form)
        lstForms.Add(frm)
        Dim dismisser As New System.Windows.Forms.Timer
        dismisser.Interval = 100
        AddHandler dismisser.Tick, AddressOf DismissNotice
        dismisser.Start()
        frm.Show()
        Pump(500)
        dismisser.Stop()
        dismisser.Dispose()
    End Sub

    Private Sub DismissNotice(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms
            If frm.GetType().Name.Contains("MessageBox") Then
                For Each c As Control In frm.Controls
                    If TypeOf c Is Button Then
                        NoticeCount += 1
                        DirectCast(c, Button).PerformClick()
                        Exit Sub
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs action while a timer presses the button with the given text on any dialog that the
    ''' action opens, as a user would.
    ''' </summary>
    Public Sub Answering(ByVal buttonText As String, ByVal action As Action)
        Dim presser As New System.Windows.Forms.Timer
        presser.Interval = 100
        AddHandler presser.Tick, Sub()
                                     For Each frm As Form In Application.OpenForms
                                         If frm.Modal Then
                                             Dim btn As Button = FindButton(frm, buttonText)
                                             If btn IsNot Nothing Then
                                                 btn.PerformClick()
                                                 Exit Sub
                                             End If
                                         End If
                                     Next
                                 End Sub
        presser.Start()
        Try
            action()
            Pump(200)
        Finally
            presser.Stop()
            presser.Dispose()
        End Try
    End Sub

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return DirectCast(c, Button)
            Dim inner As Button = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Pump(ByVal milliseconds As Integer)
        Dim stopAt As Date = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < stopAt
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>Runs xdotool with the given words while this thread keeps pumping messages.</summary>
    Public Sub Xdo(ByVal words As String)
        Dim info As New ProcessStartInfo("xdotool", words)
        info.UseShellExecute = False
        Dim p As Process = Process.Start(info)
        While Not p.HasExited
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Pump(300)
    End Sub

    ''' <summary>The xdotool words that move the pointer to (x, y) of the control.</summary>
    Public Function MoveTo(ByVal c As Control, ByVal x As Integer, ByVal y As Integer) As String
        Dim p As Point = c.PointToScreen(New Point(x, y))
        Return "mousemove " & p.X & " " & p.Y & " sleep 0.1 "
    End Function

    Public Sub Click(ByVal c As Control, ByVal x As Integer, ByVal y As Integer, Optional ByVal clicks As Integer = 1)
        Xdo(MoveTo(c, x, y) & "click --repeat " & clicks & " --delay 80 1")
    End Sub

    ''' <summary>Presses the left button at (x1, y1) of c1 and releases it at (x2, y2) of c2.</summary>
    Public Sub Drag(ByVal c1 As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal c2 As Control, ByVal x2 As Integer, ByVal y2 As Integer)
        ' Each step waits, so that a drag started over the target can take its own motions
        ' before the button is released.
        Xdo(MoveTo(c1, x1, y1) & "mousedown 1 sleep 0.2 " & MoveTo(c1, x1, y1 + 4) & MoveTo(c1, x1, y1 + 8) & _
            MoveTo(c2, (x1 + x2) \ 2, (y1 + y2) \ 2) & "sleep 0.3 " & MoveTo(c2, x2, y2 - 2) & "sleep 0.3 " & _
            MoveTo(c2, x2, y2) & "sleep 0.3 " & "mouseup 1")
    End Sub

    ''' <summary>Counts the pixels of a colour that the control shows on the screen now.</summary>
    Public Function CountPixels(ByVal c As Control, ByVal col As Color) As Integer
        ' Only the part inside the parent and the screen is shown.
        Dim r As Rectangle = c.RectangleToScreen(c.ClientRectangle)
        r.Intersect(c.Parent.RectangleToScreen(c.Parent.ClientRectangle))
        r.Intersect(Screen.PrimaryScreen.Bounds)
        Dim bmp As New Bitmap(r.Width, r.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(r.Location, Point.Empty, r.Size)
        End Using
        Dim n As Integer = 0
        For y As Integer = 0 To bmp.Height - 1
            For x As Integer = 0 To bmp.Width - 1
                If bmp.GetPixel(x, y).ToArgb() = col.ToArgb() Then n += 1
            Next
        Next
        bmp.Dispose()
        Return n
    End Function
End Module
