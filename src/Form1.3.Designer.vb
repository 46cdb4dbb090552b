Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDownRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelSlewRateVar As System.Windows.Forms.Label
    Friend WithEvents LabelCenterRateVar As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownRateC As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBoxDome As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
End Class
