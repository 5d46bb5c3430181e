Module Globals

    ' "en" or "de": the language of the window's texts, read by MyTranslation.
    Public svGLObUILanguage As String

    ' Set by HLGenerator_Load when the trial period is over.
    Public bGLObLicenseExpired As Boolean

    ' Row 1 holds the full path of each file found, row 2 the text of its hyperlink. The second
    ' dimension grows in steps of 1000 while ScanDirectories fills it.
    Public arrGLObLinks(,) As String

    ' The window's size before one is saved: the form's MinimumSize.
    Public Const APP_STD_WIDTH As Integer = 700
    Public Const APP_STD_HEIGHT As Integer = 448

End Module
