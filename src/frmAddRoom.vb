' Designer-generated partial class for a Windows Forms dialog that declares the form's controls,
' its private state and its cleanup. The constructor runs InitializeComponent, after which the
' control fields refer to live controls. Dispose releases the designer's component container and
' then hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAddRoom
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone; the Nothing check covers forms that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses on this class attach to these controls' events.
    ''' </summary>
    Friend WithEvents txtFHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtFLength As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteFixture As System.Windows.Forms.Button
    Friend WithEvents lvwFixtures As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grpStandardFixtures As System.Windows.Forms.GroupBox
    Friend WithEvents cboFixturesGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nWalls As System.Windows.Forms.NumericUpDown
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlStdFixtures As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Ceiling As DataGridViewComboBoxColumn
    Friend WithEvents Column7 As DataGridViewCheckBoxColumn
    Friend WithEvents Column5 As DataGridViewButtonColumn
    Friend WithEvents Column6 As DataGridViewButtonColumn
    Friend WithEvents Column8 As DataGridViewButtonColumn

    ''' <summary>
    ''' Field initializers run before the constructor body, so these objects exist before
    ''' InitializeComponent is called.
    ''' </summary>
    Private colNewRooms As New Collection
    Private scAutoComplete As New AutoCompleteStringCollection
    Private dgvRoomsENTERKey As Boolean = False

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so code that touches
    ''' controls must come after that call.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

End Class
