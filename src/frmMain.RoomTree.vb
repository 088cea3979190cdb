' Rebuilds the project tree from the project's buildings and rooms, fills the property summary
' box, and resets the task editing fields. BuildTreeView first records which nodes were expanded
' and which node had focus. It then clears the tree and the shared colTags collection and
' recreates nodes whose Tag strings encode the building, sub-building and room path. Finally it
' restores the recorded state by matching those Tags. It needs myProject loaded, and it calls
' DisplayPropertyDetails and UpdateTotals itself.
Imports ARMSoft.FlexibleTreeView
Imports ARMSoft.FlexibleTreeView.Nodes
Imports ARMSoft.FlexibleTreeView.Column
Imports ARMSoft.FlexibleTreeView.NodeControls
Imports ARMSoft.FlexibleTreeView.Themes
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region


    ''' <summary>
    ''' Node objects are replaced on each rebuild, so expansion and selection are carried across by
    ''' Tag. Only the first two levels are recorded as expanded. Collection.Add throws on a
    ''' duplicate key and the empty Catch ignores it, so each Tag is stored once.
    ''' </summary>
    Public Sub BuildTreeView()
        Dim colExpanded As New Collection
        Dim tagKey As String = ""
        For i As Integer = 0 To ftvwProject.Nodes.Count - 1
            If ftvwProject.Nodes(i).Expanded Then
                tagKey = ftvwProject.Nodes(i).Tag
                Try
                    colExpanded.Add(tagKey, tagKey)
                Catch e As Exception
                End Try
            End If

            For x As Integer = 0 To ftvwProject.Nodes(i).Nodes.Count - 1
                If ftvwProject.Nodes(i).Nodes(x).Expanded Then
                    tagKey = ftvwProject.Nodes(i).Nodes(x).Tag
                    Try
                        colExpanded.Add(tagKey, tagKey)
                    Catch e2 As Exception
                    End Try
                End If
            Next
        Next

        ' If no node has focus this access throws and sn stays empty, which later leads to
        ' focusing the first node.
        Dim sn As String = ""
        Try
            sn = ftvwProject.FocusedNode.Tag
        Catch eSavePosition As Exception
        End Try

        Dim dRowHeight As Single = 1

        ' Painting stays suspended until EndUpdate below; the outer Try swallows build failures,
        ' so EndUpdate is still reached.
        ftvwProject.BeginUpdate()
        ftvwProject.Columns(0).Image = Nothing
        ftvwProject.Columns(0).Text = ""
        ftvwProject.Colors.Text.EnabledFocused = Color.Beige
        ftvwProject.FocusedNodeStyle.BorderEnabledColor = Color.Blue
        ftvwProject.FocusedNodeStyle.BackgroundEnabledColor = New ColorGradient(Color.LightBlue)

        ' colTags is emptied together with the nodes, so it ends up holding only the Tags of the
        ' tree built below.
        ftvwProject.Nodes.Clear()
        colTags.Clear()

        ' Column 0 shows each node's Text and column 1 its Total, right-aligned.
        Dim textNodeControl As New clsFTVTextBox
        With textNodeControl
            .DataFieldName = "Text"
            .FillFreeSpace = True
            .ColumnId = 0
            .AttachTo(ftvwProject)
        End With

        Dim TotalControl As New clsFTVTextBox
        With TotalControl
            .DataFieldName = "Total"
            .FillFreeSpace = True
            .ColumnId = 1
            .ContentAlign = ContentAlignment.MiddleRight
            .AttachTo(ftvwProject)
        End With


        Try
            For Each B As clsBuilding In myProject.Buildings
                ' A name without "|" is a main building, and a name like "Main|Garage" is a
                ' sub-building shown under the building named "Main". Sub-buildings are placed
                ' only when their first part matches a main building's name, and any parts after
                ' the second are not used.
                Dim BName() As String = Split(B.Name, "|")

                If UBound(BName) = 0 Then
                    Dim newBuilding As New clsFTV(BName(0), My.Resources.home)
                    ' Tags keep every level distinct: "Main||" for a building, "Main|Garage||" for
                    ' a sub-building, "Main|Garage|Kitchen" for a room in it, and "Main||Kitchen"
                    ' for a room directly in the building.
                    newBuilding.Tag = BName(0) & "||"
                    newBuilding.Total = ""
                    newBuilding.AttachTo(ftvwProject)
                    Try
                        colTags.Add(newBuilding.Tag, newBuilding.Tag)
                    Catch
                    End Try

                    For Each B2 As clsBuilding In myProject.Buildings
                        Dim BName2() As String = Split(B2.Name, "|")
                        If UBound(BName2) > 0 And (BName2(0) = BName(0)) Then
                            ' Each matching sub-building sets PropertyType to 3 and saves the
                            ' project, so rebuilding the tree writes to the project whenever
                            ' sub-buildings exist.
                            myProject.PropertyType = 3
                            myProject.Save()

                            Dim newSub As New clsFTV(BName2(1), My.Resources.home)
                            newSub.Tag = BName(0) & "|" & BName2(1) & "||"
                            newSub.Total = ""
                            newSub.AttachTo(newBuilding)
                            Try
                                colTags.Add(newSub.Tag, newSub.Tag)
                            Catch
                            End Try

                            For Each rm As clsRoom In B2.Rooms
                                Dim newRoom As New clsFTV(rm.Name, Nothing)
                                newRoom.Tag = BName(0) & "|" & BName2(1) & "|" & rm.Name
                                ' The room stores its node Tag in NodeTag, which links the room
                                ' object back to its tree node.
                                rm.NodeTag = newRoom.Tag
                                ' For example, a cost of 1234.5 displays as "$1,234.50".
                                newRoom.Total = Format(rm.TotalCostBeforeTaxAndProfit, "$###,##0.00")
                                newRoom.AttachTo(newSub)
                                Try
                                    colTags.Add(newRoom.Tag, newRoom.Tag)
                                Catch
                                End Try
                            Next
                        End If
                    Next

                    ' A building's own rooms are attached after its sub-buildings, so they appear
                    ' below them.
                    For Each rm As clsRoom In B.Rooms
                        Dim newRoom As New clsFTV(rm.Name, Nothing)
                        newRoom.Tag = BName(0) & "||" & rm.Name
                        rm.NodeTag = newRoom.Tag
                        newRoom.Total = Format(rm.TotalCostBeforeTaxAndProfit, "$###,##0.00")
                        newRoom.AttachTo(newBuilding)
                        Try
                            colTags.Add(newRoom.Tag, newRoom.Tag)
                        Catch
                        End Try

                    Next

                End If
            Next

            'Expand the nodes from the previous user state
            Try
                ' Expansion is restored on the first two levels only. Selection is matched on all
                ' three levels, because rooms of sub-buildings sit at the third level.
                For i As Integer = 0 To ftvwProject.Nodes.Count - 1
                    tagKey = ftvwProject.Nodes(i).Tag
                    Try
                        If tagKey = sn Then
                            ftvwProject.SelectedNode = ftvwProject.Nodes(i)
                        End If
                    Catch
                    End Try
                    If colExpanded.Contains(tagKey) Then ftvwProject.Nodes(i).Expanded = True
                    For x As Integer = 0 To ftvwProject.Nodes(i).Nodes.Count - 1
                        tagKey = ftvwProject.Nodes(i).Nodes(x).Tag
                        Try
                            If tagKey = sn Then
                                ftvwProject.SelectedNode = ftvwProject.Nodes(i).Nodes(x)
                            End If
                        Catch
                        End Try
                        If colExpanded.Contains(tagKey) Then ftvwProject.Nodes(i).Nodes(x).Expanded = True
                        For xx As Integer = 0 To ftvwProject.Nodes(i).Nodes(x).Nodes.Count - 1
                            tagKey = ftvwProject.Nodes(i).Nodes(x).Nodes(xx).Tag
                            Try
                                If tagKey = sn Then
                                    ftvwProject.SelectedNode = ftvwProject.Nodes(i).Nodes(x).Nodes(xx)
                                End If
                            Catch
                            End Try
                        Next
                    Next
                Next
            Catch
            End Try

            ' tc counts top-level nodes plus their direct children. For example, two buildings
            ' with five rooms each give 12, so the tree is small enough to be fully expanded
            ' regardless of the saved state.
            Dim tc As Integer = 0
            tc = ftvwProject.Nodes.Count
            For Each nd As Node In ftvwProject.Nodes
                tc += nd.Nodes.Count
            Next
            If tc < 13 Then
                For Each nd As Node In ftvwProject.Nodes
                    nd.ExpandChildren(True)
                Next
            End If

            DisplayPropertyDetails()

            ' When no building is current, the item at index 1 of Buildings becomes current and
            ' its name is shown. With no buildings, the label is cleared.
            If myBuilding Is Nothing And myProject.Buildings.Count > 0 Then
                myBuilding = CType(myProject.Buildings.Item(1), clsBuilding)
                lblRoom.Text = myBuilding.Name
            ElseIf myBuilding Is Nothing Then
                lblRoom.Text = ""
            End If
        Catch
        End Try

        Try
            ' This runs only when nothing had focus before the rebuild; on an empty tree Nodes(0)
            ' throws and the exception is ignored.
            If sn = "" Then
                ftvwProject.Nodes(0).Focus()
            End If
        Catch ex As Exception
        End Try

        ftvwProject.EndUpdate()
        UpdateTotals()



    End Sub

    ''' <summary>
    ''' Builds a multi-line summary in which the comma after City appears only when City is
    ''' non-empty. The policy, claim-with-date-of-loss and adjuster lines are left blank when their
    ''' fields are empty. Any exception leaves the box unchanged.
    ''' </summary>
    Private Sub DisplayPropertyDetails()
        If myProject Is Nothing Then Exit Sub
        Try
            txtNameAddress.Text = myProject.CustomerName & vbCrLf & myProject.Address & vbCrLf & myProject.City & IIf(Len(myProject.City) > 0, ", ", " ") & myProject.State & " " & myProject.ZIP & vbCrLf & vbCrLf & IIf(myProject.PolicyNumber.Length > 0, "Policy # : " & myProject.PolicyNumber, "") & vbCrLf & IIf(myProject.ClaimNumber.Length > 0, "Claim # : " & myProject.ClaimNumber & vbCrLf & "Date of loss : " & myProject.LossDate, "") & vbCrLf & IIf(myProject.Adjuster.Length > 0, "Adjuster : " & myProject.Adjuster, "")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Blanks every task editing control, then shows or hides the depreciation, tax and
    ''' overhead/profit controls and list columns according to myPreferences and the project's
    ''' rates. myProject is read without a Nothing check, so it must be set before this is called.
    ''' </summary>
    Private Sub ClearTaskFields()

        txtSection.Text = ""
        txtDef.Text = ""
        cboProcess.SelectedIndex = -1
        txtQuantifier.Text = ""
        txtQty.Text = ""
        cboMeasure.SelectedIndex = -1
        txtMaterialCost.Text = ""
        txtLaborCost.Text = ""
        txtMaterialCostPer.Text = ""
        txtLaborCostPer.Text = ""
        lblCost.Visible = False
        txtCode.Text = ""
        txtNotes.Text = ""
        chkInternal.Checked = False
        chkSalesTax.Checked = False
        chkOP.Checked = False
        chkStatsShare.Checked = False
        txtDep.Value = 0
        lblDep.Visible = False
        txtDep.Visible = False
        If myPreferences.DepreciationModel > 0 Then
            lblDep.Visible = True
            txtDep.Visible = True
        Else
            ' With depreciation off, the column named "Dp" is hidden by setting its width to 0.
            For ix As Integer = 0 To Me.lvwTasks.Columns.Count - 1
                Dim s As String = Me.lvwTasks.Columns(ix).Name
                If s = "Dp" Then
                    If Me.lvwTasks.Columns(ix).Width > 0 Then Me.lvwTasks.Columns(ix).Width = 0
                End If
            Next
        End If

        If myProject.SalesTaxRate = 0 Then
            chkSalesTax.Visible = False
            ' A width of 0 hides the column, and the width of 30 in the other branch shows it
            ' again.
            Me.lvwTasks.Columns("Tax").Width = 0
        Else
            chkSalesTax.Visible = True
            Me.lvwTasks.Columns("Tax").Width = 30
        End If
        If myProject.Overhead = 0 And myProject.Profit = 0 Then
            chkOP.Visible = False
            Me.lvwTasks.Columns("OP").Width = 0
        Else
            chkOP.Visible = True
            Me.lvwTasks.Columns("OP").Width = 30
            ' The doubled ampersand displays as a single "&" instead of marking an access key.
            ' When only one of Overhead or Profit is nonzero, the checkbox text names just that
            ' one.
            chkOP.Text = "Apply Overhead && Profit"
            If myProject.Overhead = 0 Then chkOP.Text = "Apply Profit"
            If myProject.Profit = 0 Then chkOP.Text = "Apply Overhead"

        End If

        EditItem = -1

    End Sub

End Class
