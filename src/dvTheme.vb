Public Enum dvTheme
    None = 0
    Outlook2007 = 1
End Enum
