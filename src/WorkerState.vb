''' <summary>
''' State of the extraction workers; frmMain creates one with the form.
''' </summary>
Public Class WorkerState
End Class
