Imports ARMSoft.FlexibleTreeView.Nodes
Imports Mono.Data.Sqlite

''' <summary>Drives the program's forms as a user does, and reads the cloud database, for the tests of several classes.</summary>
Public Module Driving

    ''' <summary>Every control on a form, nested ones included.</summary>
    Public Function AllControls(ByVal d As Control) As List(Of Control)
        Dim all As New List(Of Control)
        Dim stack As New Stack(Of Control)(d.Controls.Cast(Of Control))
        Do While stack.Count > 0
            Dim c = stack.Pop()
            all.Add(c)
            For Each k As Control In c.Controls
                stack.Push(k)
            Next
        Loop
        Return all
    End Function

    ''' <summary>Raises a protected event method of a control (OnValidated, OnKeyDown ...) as the user's action does.</summary>
    Public Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public,
                              Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>Drives the real mouse and keyboard with xdotool's commands and waits, pumping messages, until they are done.</summary>
    Public Sub Xdotool(ByVal commands As String)
        Dim p = Diagnostics.Process.Start("xdotool", commands)
        Pump(Function() p.HasExited)
    End Sub

    ''' <summary>Types into a VB InputBox and presses its OK button.</summary>
    Public Sub Type(ByVal d As Form, ByVal text As String)
        AllControls(d).OfType(Of TextBox).First().Text = text
        CType(d.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>Runs handler on a dialog and closes the dialog if the handler left it open, so a failing step cannot hang the test.</summary>
    Public Function Answer(ByVal handler As Action(Of Form)) As Action(Of Form)
        Return Sub(d)
                   handler(d)
                   If d.Visible AndAlso d.DialogResult = DialogResult.None Then d.DialogResult = DialogResult.Cancel
               End Sub
    End Function

    ''' <summary>Shows the tab page a button is on and clicks it, as a user does (a hidden button takes no click).</summary>
    Public Sub Click(ByVal b As Button)
        Dim c As Control = b
        Do While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        Application.DoEvents()
        b.PerformClick()
    End Sub

    ''' <summary>Selects a room of the building "House" in the editor's tree.</summary>
    Public Sub SelectRoom(ByVal f As frmMain, ByVal room As String)
        For Each b As Node In f.ftvwProject.Nodes
            For Each r As Node In b.Nodes
                If r.Tag = "House||" & room Then f.ftvwProject.SelectedNode = r
            Next
        Next
        Application.DoEvents()
        Assert.Equal(room, myRoom.Name)
    End Sub

    ''' <summary>Starts the program (frmProject_Shown) while handler answers its dialogs.</summary>
    Public Function Started(ByVal handler As Action(Of Form)) As frmProject
        Dim f As New frmProject
        colSections.Clear()
        Answering(handler, Sub()
                               f.Show()
                               Pump(Function() fpw IsNot Nothing AndAlso Not fpw.Visible AndAlso colSections.Count > 0)
                           End Sub)
        Return f
    End Function

    ''' <summary>One value from a database in the data folder (brinoRel.mdb or a price list), for checks.</summary>
    Public Function Query(ByVal file As String, ByVal sql As String, ParamArray ByVal args() As Object) As Object
        Return Scalar("Data Source=" & myPath.Replace("\", "/") & "/" & file, sql, args)
    End Function

    ''' <summary>Reads or writes the cloud database beside the program, for set-up and checks.</summary>
    Public Function Cloud(ByVal sql As String, ParamArray args() As Object) As Object
        Return Scalar(modCloud.SQLConnectionString, sql, args)
    End Function

    Private Function Scalar(ByVal connection As String, ByVal sql As String, ByVal args() As Object) As Object
        Using cn As New SqliteConnection(connection)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each a In args
                    cmd.Parameters.AddWithValue(Nothing, a)
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module
