' Builds and refreshes the main form's estimate views for the current room: quick-add buttons made
' from preference strings, a checklist of which room and offset walls are exterior, and the task
' list with its warning highlights. Clicking a quick-add button turns its "W x H" caption into a
' new opening on myRoom, recalculates the room and calls DisplayResults. DisplayTasks rebuilds the
' task rows, then calls UpdateTotals and then AutoBackup. UpdateTotals recalculates every building
' and room of myProject and writes room totals into the project tree and the estimate label, and
' AutoBackup may save all data on a timer. These methods share the form-level myRoom, myProject
' and myPreferences.
Imports iBMS.WebClient
Imports iScopeDLL.Utilities

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the three quick-add panels from pipe-separated preference strings, turning each
    ''' non-blank entry into a 75-pixel button as tall as btnAddOpening and wired to its add
    ''' handler. For example "3 x 6.8||2 x 4" gives two door buttons, because the empty middle entry
    ''' is skipped. Each panel is cleared first, so repeated calls do not stack duplicate buttons.
    ''' </summary>
    Private Sub DisplayStandardDoorsAndWindows()

        pnlDoors.Controls.Clear()
        Dim intDoors As Integer
        Dim strDoors() As String = Split(myPreferences.StandardDoors, "|")
        For intDoors = 0 To UBound(strDoors)
            If Trim(strDoors(intDoors)).Length > 0 Then
                Dim btnDoor As New Button
                ' The handler parses this button's caption, so an entry only adds something if it
                ' is written as width, " x ", height.
                AddHandler btnDoor.Click, AddressOf AddStandardDoor
                btnDoor.Width = 75
                btnDoor.Height = btnAddOpening.Height
                btnDoor.Text = strDoors(intDoors)
                pnlDoors.Controls.Add(btnDoor)
            End If
        Next

        pnlWindows.Controls.Clear()
        Dim intWindows As Integer
        Dim strWindows() As String = Split(myPreferences.StandardWindows, "|")
        For intWindows = 0 To UBound(strWindows)
            If Trim(strWindows(intWindows)).Length > 0 Then
                Dim btnWindow As New Button
                AddHandler btnWindow.Click, AddressOf AddStandardWindow
                btnWindow.Width = 75
                btnWindow.Height = btnAddOpening.Height
                btnWindow.Text = strWindows(intWindows)
                pnlWindows.Controls.Add(btnWindow)
            End If
        Next

        ' Openings follow the same pattern, but their buttons add missing-wall openings instead of
        ' doors or windows.
        pnlOpenings.Controls.Clear()
        Dim intOpening As Integer
        Dim strOpening() As String = Split(myPreferences.StandardOpenings, "|")
        For intOpening = 0 To UBound(strOpening)
            If Trim(strOpening(intOpening)).Length > 0 Then
                Dim btnOpening As New Button
                AddHandler btnOpening.Click, AddressOf AddStandardOpening
                btnOpening.Width = 75
                btnOpening.Height = btnAddOpening.Height
                btnOpening.Text = strOpening(intOpening)
                pnlOpenings.Controls.Add(btnOpening)
            End If
        Next

    End Sub

    Private Sub DisplayExteriorWalls(ByVal R As clsRoom)
        ' ------------------------------------------------------------------------
        ' procedure: DisplayExteriorWalls
        '
        ' description: populate the roomOffset exterior walls checklist box
        ' ------------------------------------------------------------------------
        Dim RO As clsRoom
        Dim strWalls As String

        ' Short codes are rewritten into the four-character flag form and stored back on the room,
        ' so the conversion stays on the object. For example "LS" becomes "YXYX": the first length
        ' wall and the first width wall are exterior. Any other value, including one already in
        ' flag form, is left unchanged.
        Select Case R.ExteriorWalls
            Case "L" : R.ExteriorWalls = "YXXX"
            Case "S" : R.ExteriorWalls = "XXYX"
            Case "LL" : R.ExteriorWalls = "YYXX"
            Case "SS" : R.ExteriorWalls = "XXYY"
            Case "LS" : R.ExteriorWalls = "YXYX"
        End Select

        ' Rows are added in the order length, length, width, width: four for the room, then four
        ' for each offset. So row 4 + 4*n + k is wall k of offset n, counting from 0. Any
        ' exception silently stops the filling and keeps the rows added so far.
        Try

            lstExteriorWalls.Items.Clear()

            ' A position holding "X" shows unchecked and anything else shows checked. Mid returns
            ' an empty string past the end of the text, so a code shorter than four characters
            ' shows its missing positions as checked.
            strWalls = Mid(R.ExteriorWalls, 1, 1)
            If strWalls = "X" Then
                lstExteriorWalls.Items.Add(R.eLength, False)
            Else
                lstExteriorWalls.Items.Add(R.eLength, True)
            End If

            strWalls = Mid(R.ExteriorWalls, 2, 1)
            If strWalls = "X" Then
                lstExteriorWalls.Items.Add(R.eLength, False)
            Else
                lstExteriorWalls.Items.Add(R.eLength, True)
            End If

            strWalls = Mid(R.ExteriorWalls, 3, 1)
            If strWalls = "X" Then
                lstExteriorWalls.Items.Add(R.eWidth, False)
            Else
                lstExteriorWalls.Items.Add(R.eWidth, True)
            End If

            strWalls = Mid(R.ExteriorWalls, 4, 1)
            If strWalls = "X" Then
                lstExteriorWalls.Items.Add(R.eWidth, False)
            Else
                lstExteriorWalls.Items.Add(R.eWidth, True)
            End If

            ' Offsets get the same code conversion and the same four rows, with the offset name
            ' appended so their sizes can be told apart from the main room's.
            For Each RO In R.colOffsets
                Select Case RO.ExteriorWalls
                    Case "L" : RO.ExteriorWalls = "YXXX"
                    Case "S" : RO.ExteriorWalls = "XXYX"
                    Case "LL" : RO.ExteriorWalls = "YYXX"
                    Case "SS" : RO.ExteriorWalls = "XXYY"
                    Case "LS" : RO.ExteriorWalls = "YXYX"
                End Select

                strWalls = Mid(RO.ExteriorWalls, 1, 1)
                If strWalls = "X" Then
                    lstExteriorWalls.Items.Add(RO.eLength & " (" & RO.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(RO.eLength & " (" & RO.Name & ")", True)
                End If

                strWalls = Mid(RO.ExteriorWalls, 2, 1)
                If strWalls = "X" Then
                    lstExteriorWalls.Items.Add(RO.eLength & " (" & RO.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(RO.eLength & " (" & RO.Name & ")", True)
                End If

                strWalls = Mid(RO.ExteriorWalls, 3, 1)
                If strWalls = "X" Then
                    lstExteriorWalls.Items.Add(RO.eWidth & " (" & RO.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(RO.eWidth & " (" & RO.Name & ")", True)
                End If

                strWalls = Mid(RO.ExteriorWalls, 4, 1)
                If strWalls = "X" Then
                    lstExteriorWalls.Items.Add(RO.eWidth & " (" & RO.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(RO.eWidth & " (" & RO.Name & ")", True)
                End If

            Next
        Catch : End Try

    End Sub

    ''' <summary>
    ''' Splits a caption such as "3 x 6.8" into "3" and "6.8" and passes them as the two size
    ''' arguments of an exterior door. A caption without " x " does nothing. The room is marked
    ''' dirty and recalculated before DisplayResults, so the figures shown include the new opening.
    ''' </summary>
    Private Sub AddStandardDoor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        Dim strSize() As String
        If sender.text.Contains(" x ") Then
            strSize = Split(sender.text, " x ")
            myRoom.AddOpening("", strSize(0), strSize(1), eOp.Door, "Exterior", "Door")
            myRoom.MarkAsDirty()
            myRoom.Calculate()
            DisplayResults()
        End If

    End Sub

    ''' <summary>
    ''' Works like the door handler, but creates an exterior window.
    ''' </summary>
    Private Sub AddStandardWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        Dim strSize() As String
        If sender.text.Contains(" x ") Then
            strSize = Split(sender.text, " x ")
            myRoom.AddOpening("", strSize(0), strSize(1), eOp.Window, "Exterior", "Window")
            myRoom.MarkAsDirty()
            myRoom.Calculate()
            DisplayResults()
        End If

    End Sub

    ''' <summary>
    ''' Passes the literal type 3 with the label "Missing Wall" where the other handlers pass an eOp
    ''' member. The rest of the flow matches the door handler.
    ''' </summary>
    Private Sub AddStandardOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        Dim strSize() As String
        If sender.text.Contains(" x ") Then
            strSize = Split(sender.text, " x ")
            myRoom.AddOpening("", strSize(0), strSize(1), 3, "Exterior", "Missing Wall")
            myRoom.MarkAsDirty()
            myRoom.Calculate()
            DisplayResults()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds lvwTasks with one row per task of myRoom.colTasks and names each column so later
    ''' code can find it. It then greys out rows that need attention, refreshes the totals labels
    ''' and runs the auto-backup check.
    ''' </summary>
    Private Sub DisplayTasks()

        Dim intRec As Integer
        Dim objTask As clsTask
        Dim intSubRec As Integer


        lvwTasks.BeginUpdate()
        lvwTasks.Items.Clear()
        chkSelectAll.Checked = False

        ' With a sorter attached, each Add would be placed in sorted position, and Items(intRec)
        ' would no longer be the row just added. Clearing the sorter keeps rows in insertion order
        ' while they are filled.
        lvwTasks.ListViewItemSorter = Nothing

        intRec = 0
        For Each objTask In myRoom.colTasks
            ' intSubRec holds the index of the subitem just added. Index 0 is the row's own text,
            ' the tax flag. Each Add is followed by naming SubItems(intSubRec), and only then is
            ' the index advanced.
            intSubRec = 0
            lvwTasks.Items.Add(IIf(objTask.ApplyTax, "Y", "N"))
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(IIf(objTask.ApplyOP, "Y", "N"))
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(objTask.Section)
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Sec"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(objTask.Code)
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Code"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(objTask.Process)
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Pr"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(UCase(objTask.Quantifier))
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Quant"
            lvwTasks.Items(intRec).SubItems("Quant").Tag = objTask.RandomNumberCalc
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(Format(objTask.Qty, "0.00"))
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Qty"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(objTask.Measure)
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "UOM"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(objTask.Definition)
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Desc"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(Format(objTask.AdjustedMaterialCostPer, "###,##0.00"))
            ' The cell shows the adjusted unit cost, while its tag keeps the base and user values
            ' as "base|user".
            lvwTasks.Items(intRec).SubItems(intSubRec).Tag = objTask.MaterialCostPer & "|" & objTask.UserMaterialCostPer
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "MatUnit"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(Format(objTask.AdjustedLaborCostPer, "###,##0.00"))
            lvwTasks.Items(intRec).SubItems(intSubRec).Tag = objTask.LaborCostPer & "|" & objTask.UserLaborCostPer
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "LabUnit"
            intSubRec += 1
            ' The depreciation columns exist only when a depreciation model is set, which shifts
            ' every later column. Lookups therefore go by subitem name, not by position.
            If modMain.myPreferences.DepreciationModel > 0 Then
                lvwTasks.Items(intRec).SubItems.Add(CStr(objTask.Dep))
                lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Dp"
                intSubRec += 1
            End If
            lvwTasks.Items(intRec).SubItems.Add(Format(objTask.MatRCV, "###,##0.00"))
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "MatRCV"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(Format(objTask.LabRCV, "###,##0.00"))
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "LabRCV"
            intSubRec += 1
            If modMain.myPreferences.DepreciationModel > 0 Then
                lvwTasks.Items(intRec).SubItems.Add(Format(objTask.MatACV, "###,##0.00"))
                lvwTasks.Items(intRec).SubItems(intSubRec).Name = "MatACV"
                intSubRec += 1
                lvwTasks.Items(intRec).SubItems.Add(Format(objTask.LabACV, "###,##0.00"))
                lvwTasks.Items(intRec).SubItems(intSubRec).Name = "LabACV"
                intSubRec += 1
                lvwTasks.Items(intRec).SubItems.Add(Format(objTask.TotACV, "###,##0.00"))
                lvwTasks.Items(intRec).SubItems(intSubRec).Name = "TotACV"
                intSubRec += 1
            End If
            lvwTasks.Items(intRec).SubItems.Add(Format(objTask.TotRCV, "###,##0.00"))
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "TotRCV"
            intSubRec += 1
            lvwTasks.Items(intRec).SubItems.Add(objTask.Notes)
            lvwTasks.Items(intRec).SubItems(intSubRec).Name = "Notes"
            intSubRec += 1
            ' A tag of 1 marks internal notes; otherwise the tag stays Nothing.
            If objTask.NotesInternal Then lvwTasks.Items(intRec).SubItems("Notes").Tag = 1
            ' Packs the three flags as 1 or 0, so a taxed task without O&P that shares stats gets
            ' "1|0|1".
            lvwTasks.Items(intRec).SubItems("Sec").Tag = IIf(objTask.ApplyTax, 1, 0) & "|" & IIf(objTask.ApplyOP, 1, 0) & "|" & IIf(objTask.StatsShare, 1, 0)

            ' The row keeps its position in colTasks, so it still maps back to its task after the
            ' view is re-sorted.
            lvwTasks.Items(intRec).Tag = intRec

            intRec += 1

        Next

        ' The key (10 - length)|name makes longer quantifier names sort first. For example
        ' "WALLSF" gets "4|WALLSF", which sorts before "8|SF". Only the part before the first pipe
        ' is used. A duplicate name makes SortedList.Add throw, and this happens outside the Try
        ' below.
        Dim colSorted As New SortedList
        Dim strQuantifier As String
        For Each strQuantifier In colQuantifiers
            Dim strSplit() As String = Split(strQuantifier, "|")
            colSorted.Add((10 - strSplit(0).Length) & "|" & strSplit(0), strSplit(0))
        Next

        Try
            ' highlight NAR
            Dim subItem As DictionaryEntry

            ' A row is painted red on grey if any of the three rules below matches. A later rule
            ' only repeats the same colors.
            For Each objItem As ListViewItem In lvwTasks.Items

                ' CSng reads back text formatted as "###,##0.00", so it relies on the current
                ' culture parsing its own group separators.
                If CSng(objItem.SubItems("Qty").Text) <= 0 Then
                    objItem.ForeColor = System.Drawing.Color.Red
                    objItem.BackColor = Color.Gray
                    objItem.UseItemStyleForSubItems = True
                End If

                'highlight the quantifiers requiring additional input
                For Each subItem In colSorted
                    ' Uses a case-insensitive substring match of each known quantifier against the
                    ' task's quantifier text. A match flags the row when RoomDimension reports
                    ' zero or less for that dimension of myRoom.
                    If UCase(objItem.SubItems("Quant").Text).Contains(UCase(subItem.Value)) Then
                        If RoomDimension(myRoom, subItem.Value) <= 0 Then
                            objItem.ForeColor = Color.Red
                            objItem.BackColor = Color.Gray
                            objItem.UseItemStyleForSubItems = True
                        End If
                    End If
                Next

                ' Flags tasks whose material and labor unit costs are both zero or below.
                If CSng(objItem.SubItems("MatUnit").Text) <= 0 And CSng(objItem.SubItems("LabUnit").Text) <= 0 Then
                    objItem.ForeColor = Color.Red
                    objItem.BackColor = Color.Gray
                    objItem.UseItemStyleForSubItems = True
                End If

            Next
        Catch : End Try

        lvwTasks.EndUpdate()

        lblTotals.Text = "Material : " & Format(myRoom.MaterialCostBeforeTaxAndProfit, "$ ###,##0.00") & vbCrLf & _
                        "Labor : " & Format(myRoom.LaborCostBeforeTaxAndProfit, "$ ###,##0.00")

        ' Project totals are refreshed before the backup check, so any save happens after the
        ' room's recalculated values are in place.
        UpdateTotals()

        AutoBackup()

    End Sub

    ''' <summary>
    ''' myPreferences.AutoBackup is an interval in minutes, and 0 turns the feature off. The
    ''' project's AutoBackup field records the user's answer: 0 means not yet asked, 1 means
    ''' declined, 2 means accepted.
    ''' </summary>
    Private Sub AutoBackup()
        ' implements backup features when changes are recorded.
        If myPreferences.AutoBackup = 0 Then Exit Sub

        Select Case myProject.AutoBackup
            Case 1
                Exit Sub
            Case 0
                ' With a 15-minute setting and LastAutoBackup at 10:00, a call at 10:16 gives 16
                ' minutes, so the user is asked.
                If DateDiff(DateInterval.Minute, LastAutoBackup, Now) >= myPreferences.AutoBackup Then
                    If MsgBox("Do you want to auto-backup this estimate?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Auto Backup") = MsgBoxResult.No Then
                        ' Declining sets the project to 1, and from then on the Case 1 branch
                        ' returns at once for this project.
                        LastAutoBackup = DateAdd(DateInterval.Day, 1, Now)
                        myProject.AutoBackup = 1
                        Exit Sub
                    Else
                        SaveAllData()
                        ' LastAutoBackup is stored as a time ahead of now. A save at 10:16 with a
                        ' 15-minute setting stores 10:31, so the next check passes at 10:46 or
                        ' later.
                        LastAutoBackup = DateAdd(DateInterval.Minute, myPreferences.AutoBackup, Now)
                        myProject.AutoBackup = 2
                    End If
                End If
            Case 2
                If DateDiff(DateInterval.Minute, LastAutoBackup, Now) >= myPreferences.AutoBackup Then
                    SaveAllData()
                    LastAutoBackup = DateAdd(DateInterval.Minute, myPreferences.AutoBackup, Now)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Recalculates each building, then each of its rooms, and sums the room totals before and
    ''' after tax and profit into TotalEstimate and TotalEstimatePlus. It also updates the matching
    ''' project-tree node of each room with a warning icon and the pre-tax total.
    ''' </summary>
    Public Sub UpdateTotals()
        ' ------------------------------------------------------------------------
        ' procedure: UpdateTotals
        ' ------------------------------------------------------------------------

        TotalEstimate = 0
        TotalEstimatePlus = 0

        For Each objB As clsBuilding In myProject.Buildings
            objB.Calculate()
            For Each objR As clsRoom In objB.Rooms
                objR.Calculate()
                TotalEstimate += objR.TotalCostBeforeTaxAndProfit
                TotalEstimatePlus += objR.TotalCostAfterTaxAndProfit
                Dim FTVNodeR As clsFTV
                Dim oFTVNode, oFTVSubNode As ARMSoft.FlexibleTreeView.Nodes.Node
                For Each oFTVNode In ftvwProject.Nodes
                    For Each oFTVSubNode In oFTVNode.Nodes
                        ' Second-level nodes are matched by the tag "building||room" and
                        ' third-level nodes by "building|room". A room is therefore found at
                        ' either depth.
                        If oFTVSubNode.Tag = (objB.Name & "||" & objR.Name) Then
                            FTVNodeR = oFTVSubNode
                            FTVNodeR.Image = IIf(objR.TaskWarning, My.Resources.warning, Nothing)
                            FTVNodeR.Total = Format(objR.TotalCostBeforeTaxAndProfit, "$###,##0.00")
                            ' This leaves only the second-level loop. The loop over top-level
                            ' nodes continues with the remaining nodes.
                            Exit For
                        Else
                            For Each oFTVThirdNode As ARMSoft.FlexibleTreeView.Nodes.Node In oFTVSubNode.Nodes
                                If oFTVThirdNode.Tag = (objB.Name & "|" & objR.Name) Then
                                    FTVNodeR = oFTVThirdNode
                                    FTVNodeR.Image = IIf(objR.TaskWarning, My.Resources.warning, Nothing)
                                    FTVNodeR.Total = Format(objR.TotalCostBeforeTaxAndProfit, "$###,##0.00")
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                Next
            Next
        Next

        ' "&&" makes the label show a single literal ampersand instead of treating it as a
        ' mnemonic marker.
        lblETotal.Text = "Estimate Total : " & Format(TotalEstimate, "$ ###,##0.00") & vbCrLf & _
                         "With O&&P && Tax : " & Format(TotalEstimatePlus, "$ ###,##0.00")

        ' The tree is repainted so the node images and totals written above become visible.
        ftvwProject.Refresh()

    End Sub

End Class
