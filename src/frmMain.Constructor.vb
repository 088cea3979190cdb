' Declares the form's constructor, its disposal of the designer-created component container, and
' form-level state fields that start out as False, zero, -1 or new empty objects.
#Region "Imports"
Imports System.Math
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim EditItem As Integer = -1

    Dim colTags As New VB.Collection

    Dim fTasksHelp As New frmTasksHelp

    Dim bCalcMove As Boolean = False

    Dim CalcPoint As New Point

    Dim bCalcResize As Boolean = False

    Dim MacroHotKey As Integer = 0

#Region "Testing"

    Dim CalcMouseDown As Boolean = False

    Dim CalcResizing As Boolean = False

    Dim iCaret As Integer = 0

#End Region

    ''' <summary>
    ''' Builds the designer-created controls; the field initializers above have already run before
    ''' this body.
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
            ' Sits in Finally so the base form's cleanup still runs if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
