Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ShowMeasurementsInTheReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkShowMeasurements As System.Windows.Forms.CheckBox
    Friend WithEvents HideMeasurementsInTheReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlQuickButtons As System.Windows.Forms.Panel
    Friend WithEvents btnMacroQuickKey2 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey1 As System.Windows.Forms.Button
    Friend WithEvents mnuMacroQuickKeys As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnMacroQuickKey5 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey4 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey3 As System.Windows.Forms.Button
    Friend WithEvents CalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picCalcClose As System.Windows.Forms.PictureBox
    Friend WithEvents pnlCalcMain As System.Windows.Forms.Panel
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btnDec As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btnEquals As System.Windows.Forms.Button
    Friend WithEvents btnMult As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnDiv As System.Windows.Forms.Button
    Friend WithEvents btnCloseBracket As System.Windows.Forms.Button
    Friend WithEvents btnOpenBracket As System.Windows.Forms.Button
    Friend WithEvents btnPlus As System.Windows.Forms.Button
    Friend WithEvents btnMinus As System.Windows.Forms.Button
    Friend WithEvents tmrButton As System.Windows.Forms.Timer
    Friend WithEvents pnlCalcShortCuts As System.Windows.Forms.Panel
    Friend WithEvents btnW As System.Windows.Forms.Button
    Friend WithEvents btnWC As System.Windows.Forms.Button
    Friend WithEvents QtyUpDown2 As System.Windows.Forms.NumericUpDown
End Class
