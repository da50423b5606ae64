''' <summary>
''' Value type snapshot of one appointment's public fields: start, end and date values, text, and
''' colors held as strings. It also holds title and all-day flags, category, priority, class, tag
''' and appIndex.
''' </summary>
Public Structure ItemClickEventArgs

    Dim appEndTime As Date
    Dim appStartTime As Date
    Dim appDate As Date
    Dim appText As String
    Dim appBackColor As String
    Dim appBackColor2 As String
    Dim appForeColor As String
    Dim appTitleBackColor As String
    Dim appTitleForeColor As String
    Dim appBorderColor As String
    Dim appTitle As Boolean
    Dim appTitleIcon As String
    Dim appTitleString As String
    Dim appCategory As String
    Dim appPriority As String
    Dim appClass As String
    Dim appTag As String
    Dim appIsAllDayApp As Boolean
    Dim appIndex As Integer
End Structure
