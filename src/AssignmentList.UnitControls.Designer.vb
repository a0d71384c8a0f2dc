Partial Class AssignmentList
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents CU As System.Windows.Forms.TextBox
    Friend WithEvents CCU As System.Windows.Forms.TextBox
    Friend WithEvents PU As System.Windows.Forms.TextBox
    Friend WithEvents TU As System.Windows.Forms.TextBox
    Friend WithEvents DFASC As System.Windows.Forms.TextBox
    Friend WithEvents FASC As System.Windows.Forms.TextBox
    Friend WithEvents PeriodSelector As System.Windows.Forms.ComboBox
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ICPname As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
