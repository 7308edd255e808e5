''' <summary>
''' State of one extraction run; frmMain creates one with the form.
''' </summary>
Public Class ExtractState
End Class
