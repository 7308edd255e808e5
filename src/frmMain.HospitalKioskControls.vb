' Holds the form's controls, grid columns and file dialog as Friend WithEvents fields, so every
' part of the partial frmMain class and other code in the same assembly can reach them. Because
' each field is WithEvents, methods can bind to its events with Handles clauses. Each field stays
' Nothing until a control is assigned to it, so using one before then raises
' NullReferenceException.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When a new control is assigned to a WithEvents field, Handles-bound handlers are detached
    ''' from the old instance and attached to the new one.
    ''' </summary>
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents cmdLogin As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' ToolStripStatusLabel items are held in the StatusStrip's Items collection, not in the form's
    ''' Controls collection, so searching Controls never finds them.
    ''' </summary>
    Friend WithEvents tsStatusHosp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsStatusCustom As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents cmdGetHosps As System.Windows.Forms.Button
    Friend WithEvents grdHosp As System.Windows.Forms.DataGridView
    Friend WithEvents btnSAll As System.Windows.Forms.Button
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents btnCAll As System.Windows.Forms.Button
    Friend WithEvents cmdGetAudit As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' A DataGridViewColumn can belong to only one DataGridView at a time, so each column field
    ''' here must be added to a single grid.
    ''' </summary>
    Friend WithEvents colHospName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A TabPage shows on screen only after it is added to a TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents Port As System.Windows.Forms.TabPage
    Friend WithEvents Kiosk As System.Windows.Forms.TabPage
    Friend WithEvents grdKiosk As System.Windows.Forms.DataGridView
    Friend WithEvents Parameters As System.Windows.Forms.TabPage
    Friend WithEvents grdParameters As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents btnProcessFilesPort As System.Windows.Forms.Button
    Friend WithEvents btnGetInput As System.Windows.Forms.Button
    Friend WithEvents btnProcessBatchFiles As System.Windows.Forms.Button
    Friend WithEvents btnGetKioskInput As System.Windows.Forms.Button
    ''' <summary>
    ''' OpenFileDialog is a component rather than a control, so it never sits on the form;
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents colHospNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnumHosp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fntOrderDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numDaysFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFileCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProductCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKioskNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKioskNumActual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNewKioskNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDGHospName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDGHospNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totHospCodes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colParameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
