Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Starts the example program the way the README does and drives it with xdotool.
''' </summary>
Public Class ExampleTests

    Private Shared Function XdoOutput(ByVal words As String) As String
        ' A window that never comes ends the wait after 30 seconds instead of hanging the run.
        Dim info As New ProcessStartInfo("timeout", "30 xdotool " & words)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text.Trim()
        End Using
    End Function

    ' Counts the visible windows of that name; with wait, first waits until there is one.
    Private Shared Function WindowCount(ByVal name As String, Optional ByVal wait As Boolean = False) As Integer
        Dim ids As String = XdoOutput("search " & If(wait, "--sync ", "") & "--onlyvisible --name """ & name & """")
        Return If(ids = "", 0, ids.Split(ControlChars.Lf).Length)
    End Function

    Private Shared Function StartExample(ByVal args As String) As Process
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DayViewExample.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & args)
        info.UseShellExecute = False
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub ExampleShowsTheDayViewAfterTheNotice()
        Using example As Process = StartExample("")
            Try
                XdoOutput("search --sync --onlyvisible --name ""^DayViewNet$"" key --window %1 Return")
                XdoOutput("search --sync --onlyvisible --name ""^DayView example$""")
                Threading.Thread.Sleep(1000)
                Assert.False(example.HasExited)
                Assert.Equal(0, WindowCount("^DayViewNet$"))
                Assert.Equal(1, WindowCount("^DayView example$"))
            Finally
                example.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DesignerVerbOpensTheDesignerDialog()
        Using example As Process = StartExample("designer")
            Try
                XdoOutput("search --sync --onlyvisible --name ""^DayView designer host$"" mousemove --window %1 250 300 sleep 0.5 click 3 sleep 0.5 mousemove_relative 30 10 sleep 0.3 click 1")
                ' The host closes the first dialog, which under mono is not activated and so
                ' does not close itself; the second one then opens and stays. Only one of them is
                ' shown at a time.
                Assert.Equal(1, WindowCount("^DayView Designer$", wait:=True))
                Assert.False(example.HasExited)
            Finally
                example.Kill()
            End Try
        End Using
    End Sub

End Class
