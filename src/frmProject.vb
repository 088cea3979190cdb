' Designer half of the project form, holding the sort, loading, export and import state fields, a
' constructor that builds the controls, and disposal of the component container.
Imports iScopeDLL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProject
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private m_SortingColumn As ColumnHeader
    Private SoftwareUpdateThread As System.Threading.Thread

    Dim bLoading As Boolean = True

    Dim ExportDBPath As String = ""
    Dim ExportPath As String = ""
    Dim EstimateNamesForExport As String = ""
    Dim ZIPFileName As String = ""
    Dim colExportFiles As New Collection
    Private fpwExport As New frmPleaseWait
    Dim ExportAction As String = "Export"

    Dim colImportList As New Collection
    Dim colImportFiles As New Collection
    Dim ImportAction As String = "Import"

    ''' <summary>
    ''' VB bounds are upper limits, so this holds 21 integers, indexes 0 through 20.
    ''' </summary>
    Dim colWidth(20) As Integer

    ''' <summary>
    ''' Field initializers above run before this body, so they execute before InitializeComponent
    ''' creates any controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
