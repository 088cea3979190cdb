Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnPF As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnF As System.Windows.Forms.Button
    Friend WithEvents btnPC As System.Windows.Forms.Button
    Friend WithEvents btnV As System.Windows.Forms.Button
    Friend WithEvents btnSY As System.Windows.Forms.Button
    Friend WithEvents btnRCost As System.Windows.Forms.Button
    Friend WithEvents btnRQty As System.Windows.Forms.Button
    Friend WithEvents pnlCalcOperators As System.Windows.Forms.Panel
    Friend WithEvents btnM117 As System.Windows.Forms.Button
    Friend WithEvents btnD2 As System.Windows.Forms.Button
    Friend WithEvents btnM4 As System.Windows.Forms.Button
    Friend WithEvents btnM3 As System.Windows.Forms.Button
    Friend WithEvents btnM2 As System.Windows.Forms.Button
    Friend WithEvents btnD4 As System.Windows.Forms.Button
    Friend WithEvents btnD3 As System.Windows.Forms.Button
    Friend WithEvents btnM115 As System.Windows.Forms.Button
    Friend WithEvents btnM110 As System.Windows.Forms.Button
    Private WithEvents pnlCalc As System.Windows.Forms.Panel
    Friend WithEvents btnCodes As System.Windows.Forms.Button
    Friend WithEvents tmrCalc As System.Windows.Forms.Timer
    Friend WithEvents btnShowPrevEstimates As System.Windows.Forms.Button
    Friend WithEvents bgwUsageData As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCalcClear As System.Windows.Forms.Button
    Friend WithEvents btnCalcOK As System.Windows.Forms.Button
    Friend WithEvents btnComma As System.Windows.Forms.Button
    Friend WithEvents cboRoofPitch As System.Windows.Forms.ComboBox
    Friend WithEvents nMacroHotKey As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMacroHotKeys As System.Windows.Forms.ComboBox
    Friend WithEvents btnMacroQuickKeyGroup1 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup5 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup4 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup3 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup2 As System.Windows.Forms.Button
    Friend WithEvents mnuMacroQuickKeyGroups As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuMacroQuickKeyCombo As System.Windows.Forms.ContextMenuStrip
End Class
