' The attribute marks this form class as generated by the Windows Forms designer.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPriceList
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let handlers attach through Handles clauses, and assigning a new control
    ''' to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents DeleteThisCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyThisCodeToMakeANewOneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CombineTheseTwoCodesIntoOneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents tvwCodes As System.Windows.Forms.TreeView
    Friend WithEvents btnAddCode As System.Windows.Forms.Button
    Friend WithEvents pnlTreeView As System.Windows.Forms.Panel
    Friend WithEvents lblTreeViewHeader As System.Windows.Forms.Label
    Friend WithEvents mnuSubSections As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RenameThisSubsectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveTheseCodesIntoANewSubsectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvCodes As System.Windows.Forms.DataGridView
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the text columns around it, this grid column shows a drop-down list in each cell.
    ''' </summary>
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents MoveTheseCodesToANewSectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboSectionFilter As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public Section As String = ""
    Public Code As String = ""
    Public EditItem As Integer = 0
    ''' <summary>
    ''' Cancelled starts as True, so a caller that reads it sees a cancelled result unless code on
    ''' the form sets it to False.
    ''' </summary>
    Public Cancelled As Boolean = True
    Public bStopDisplay As Boolean = False

    Private bLoading As Boolean = False
    ''' <summary>
    ''' The VB Collection type is 1-based, so the first item is at index 1, not 0.
    ''' </summary>
    Public colItems As New Collection()
    Private colCodes As New Collection()
    Private bStartUp As Boolean = True
    Private bSearching As Boolean = False
    Private Source As Control
    Private m_SortingColumn As ColumnHeader

    Private FinalcboProcess As String = ""
    Private colProcessVerbs As New Collection

    Private mySelectedNode As TreeNode

    ''' <summary>
    ''' VB runs the field initializers above before the constructor body, so the defaults are
    ''' already set when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' The container is released only on an explicit Dispose call, when disposing is True,
            ' and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
