''' <summary>
''' The licence, options, keyword-file and trial-edition windows that frmMain declares fields for.
''' </summary>
Public Class frmLicense
    Inherits Form
End Class

Public Class frmOptions
    Inherits Form
End Class

Public Class frmAddkeywordsFile
    Inherits Form
End Class

Public Class frmTrialEdition
    Inherits Form
End Class
