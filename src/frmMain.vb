' Declares the control fields and private state fields of the partial frmMain form class. Each
' control field is WithEvents, so assigning a control to it attaches any handler that names that
' field in a Handles clause, and reassigning the field moves those handlers to the new control.
' The state fields have no initializers. Booleans start False, numbers start at zero, Points start
' at the origin, and object references stay Nothing until other members of the class assign them.
Imports System.Net.Mail
Imports System.ComponentModel
Imports Microsoft.Win32
Imports iScopeDLL
Imports ARMSoft.FlexibleTreeView
Imports System.Drawing.Printing
Imports gCursor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'This part of frmMain contains all of the necessary variables
    '----------------------------------------------------------------
#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Like every WithEvents field here, a column header is Nothing until the designer assigns one,
    ''' and handlers bound through Handles only fire after that assignment.
    ''' </summary>
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents myTabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The type is written with its full gListviewControl name because no Imports covers that
    ''' namespace. Being WithEvents, its handlers follow whichever gListView instance is currently
    ''' assigned.
    ''' </summary>
    Friend WithEvents lvwTasks As gListviewControl.gListView
    Friend WithEvents txtMaterialCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtQuantifier As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboMeasure As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboProcess As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDef As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAddRoom As System.Windows.Forms.Button
    Friend WithEvents btnDups As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CopyTasksToAnotherRoomOrEstimateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlTreeView As System.Windows.Forms.Panel
    Friend WithEvents pnlDoors As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlWindows As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlOpenings As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents grpDims As System.Windows.Forms.GroupBox
    Friend WithEvents grpOffsets As System.Windows.Forms.GroupBox
    Friend WithEvents grpOpenings As System.Windows.Forms.GroupBox
    Friend WithEvents btnDimsOK As System.Windows.Forms.Button
    Friend WithEvents EditTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnDeleteRooms As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown keeps its Value as Decimal, so mixing it with the Single field below needs a
    ''' conversion when Option Strict is on.
    ''' </summary>
    Friend WithEvents QtyUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnMacro As System.Windows.Forms.Button
    Friend WithEvents mnuBlank As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PasteTasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteTasksIntoThisRoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents chkInternal As System.Windows.Forms.CheckBox
    Friend WithEvents btnMisc As System.Windows.Forms.Button
#End Region
    Private bActionExists As Boolean
    ''' <summary>
    ''' These buttons and the panel sit after the region but work like the controls above: they are
    ''' WithEvents fields whose handlers bind when a control is assigned.
    ''' </summary>
    Friend WithEvents btnMacroQuickKeyGroup9 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup8 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup7 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup6 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKeyGroup10 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey10 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey9 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey8 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey7 As System.Windows.Forms.Button
    Friend WithEvents btnMacroQuickKey6 As System.Windows.Forms.Button
    Friend WithEvents pnlMacroHotKeys As System.Windows.Forms.Panel
    Friend WithEvents CopyThisButtonGroupToCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadInstructionalVideosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllTasksFromTheseRoomsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkStatsShare As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboCeilingType As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Starts False. Like bActionExists, it is form-level state shared by all members of this form
    ''' instance and keeps its value between event handler calls.
    ''' </summary>
    Private bDisplayingItems As Boolean
    ''' <summary>
    ''' A Single starts at 0 and holds about seven significant digits, so a quantity such as 0.1 is
    ''' stored only approximately.
    ''' </summary>
    Private sngQty As Single
    ''' <summary>
    ''' Stays Nothing until assigned. Holding a Control reference keeps that control reachable for
    ''' as long as the form holds it.
    ''' </summary>
    Private Source As Control
    ''' <summary>
    ''' Starts Nothing, so any comparison with a clicked column must allow for no sorting column
    ''' having been chosen yet.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Point is a structure, so both fields start at (0, 0). Assigning one to the other copies X
    ''' and Y rather than sharing them, so changing CalcPosition never alters CalcResizeStart.
    ''' </summary>
    Private CalcPosition As System.Drawing.Point
    Private CalcResizeStart As System.Drawing.Point
    ''' <summary>
    ''' Holds a reference, so it aliases whichever Button it is set to rather than copying it, and
    ''' it is Nothing before that.
    ''' </summary>
    Private cBtn As Button
    ''' <summary>
    ''' An Integer that starts at 0. It stores a number rather than a reference to one of the
    ''' buttons above.
    ''' </summary>
    Private QuickMacroGroupButton As Integer
End Class
