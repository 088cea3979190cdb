Public Class frmFactoring

   Private Sub frmFactoring_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      lblEstimate.Text = myProject.ProjectName
      BuildTreeView()
      DisplayCodes()
      rdoPercent.Checked = True
   End Sub

   Private Sub BuildTreeView()
      'This proc builds the treeview from a project object

      Dim myBuilding As clsBuilding
      Dim myBuildingParts() As String
      Dim myCombinedBuildingParts() As String
      Dim myBuildingNode As TreeNode
      Dim myCombinedBuildingNode As TreeNode
      Dim myRoomNode As TreeNode
      Dim myRoom As clsRoom
      Dim myCombinedRoomNode As TreeNode
      Dim myCombinedRoom As clsRoom
      Try
         'clear existing nodes
         tvwProject.Nodes.Clear()
         'add all the *base* buildings
         For Each myBuilding In myProject.Buildings
            myBuildingParts = Split(myBuilding.Name, "|")  'might be a combined building
            ' Only names without "|" become top-level nodes. A combined building "Base|Part"
            ' appears only under a base building whose name equals "Base".
            If UBound(myBuildingParts) = 0 Then
               myBuildingNode = New TreeNode
               ' Node.Name keeps the full building name because btnApply matches it against
               ' clsBuilding.Name.
               myBuildingNode.Name = myBuilding.Name
               myBuildingNode.Text = myBuildingParts(0)
               myBuildingNode.ImageIndex = 0
               myBuildingNode.ForeColor = Color.DarkBlue
               tvwProject.Nodes.Add(myBuildingNode)
               'find any combined buildings and add them
               For Each myCombinedBuilding As clsBuilding In myProject.Buildings
                  myCombinedBuildingParts = Split(myCombinedBuilding.Name, "|") 'Could be a standard building, so check
                  If UBound(myCombinedBuildingParts) > 0 And myCombinedBuildingParts(0) = myBuildingParts(0) Then
                     'this is a combined part, add it
                     myProject.PropertyType = 3 'combined building
                     myProject.Save()

                     myCombinedBuildingNode = New TreeNode
                     myCombinedBuildingNode.Text = myCombinedBuildingParts(1)
                     myCombinedBuildingNode.Name = myCombinedBuilding.Name
                     myCombinedBuildingNode.ImageIndex = 0
                     myCombinedBuildingNode.ForeColor = Color.DarkBlue
                     myBuildingNode.Nodes.Add(myCombinedBuildingNode)

                     For Each myCombinedRoom In myCombinedBuilding.Rooms
                        'add rooms
                        myCombinedRoomNode = New TreeNode
                        myCombinedRoomNode.Tag = myCombinedRoom.Index
                        myCombinedRoomNode.Name = myCombinedRoom.Name
                        myCombinedRoomNode.Text = myCombinedRoom.Name
                        ' Red marks a room with any zero dimension.
                        If myCombinedRoom.decHeight = 0 Or myCombinedRoom.decLength = 0 Or _
                                 myCombinedRoom.decWidth = 0 Then
                           myCombinedRoomNode.ForeColor = Color.Red
                        Else
                           myCombinedRoomNode.ForeColor = Color.DarkGreen
                        End If
                        ' ImageIndex 2 is what btnApply uses to recognise a room node.
                        myCombinedRoomNode.ImageIndex = 2
                        myCombinedBuildingNode.Nodes.Add(myCombinedRoomNode)
                     Next
                  End If
               Next
               'add the rooms for that building
               For Each myRoom In myBuilding.Rooms
                  myRoomNode = New TreeNode
                  myRoomNode.Tag = myRoom.Index
                  myRoomNode.Name = myRoom.Name
                  myRoomNode.Text = myRoom.Name
                  If myRoom.decHeight = 0 Or myRoom.decLength = 0 Or _
                               myRoom.decWidth = 0 Then
                     myRoomNode.ForeColor = Color.Red
                  Else
                     myRoomNode.ForeColor = Color.DarkGreen
                  End If
                  myRoomNode.ImageIndex = 2
                  myBuildingNode.Nodes.Add(myRoomNode)
               Next

            End If
         Next
         tvwProject.ExpandAll()
      Catch
         ' Ignore errors
      End Try
   End Sub

   Private Sub tvwProject_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwProject.AfterCheck
      'when we click a building or a combined part, check all the child rooms too
      Dim tn As TreeNode
      ' Setting a child's Checked raises AfterCheck for that child, so the check cascades down to
      ' every room.
      For Each tn In e.Node.Nodes
         tn.Checked = e.Node.Checked
      Next
   End Sub

   Private Sub DisplayCodes()
      'This proc will display the line item code of all tasks in all rooms and buildings
      'so that we can see what core quantities we have to work with

      lstCodes.Items.Clear()

      ' Get the length of the longest section
      Dim intSectionLen As Integer = 0
      For Each myBuilding As clsBuilding In myProject.Buildings
         For Each myRoom As clsRoom In myBuilding.Rooms
            For Each myTask As clsTask In myRoom.colTasks
               If myTask.Section.Length > intSectionLen Then intSectionLen = myTask.Section.Length
            Next
         Next
      Next

      ' Build the code list
      For Each myBuilding As clsBuilding In myProject.Buildings
         For Each myRoom As clsRoom In myBuilding.Rooms
            For Each myTask As clsTask In myRoom.colTasks
               Dim strSection As String = myTask.Section
               ' The pad stops at intSectionLen because that is the longest section found above.
               ' With the monospaced list font, the tab-separated codes then line up.
               While strSection.Length <> intSectionLen
                  strSection = strSection & " "
               End While
               strSection = strSection & vbTab & myTask.Code & vbTab & myTask.Definition
               ' The same section, code and definition in several rooms is listed once.
               If Not lstCodes.Items.Contains(strSection) Then
                  lstCodes.Items.Add(strSection)
               End If
            Next
         Next
      Next
   End Sub

   ''' <summary>
   ''' CheckedChanged fires for both the button losing and the button gaining the check. The handler
   ''' depends only on the current states, so running twice is harmless.
   ''' </summary>
   Private Sub RadioButtons(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoPercent.CheckedChanged, rdoDollar.CheckedChanged, rdoFixed.CheckedChanged

      Dim myTVNode As TreeNode
      Dim myTVchildNode As TreeNode
      Dim myTVgrandchildNode As TreeNode

      If rdoFixed.Checked = True Then
         'rdoFixed is only available if we have one code selected
         If lstCodes.CheckedItems.Count > 1 Then
            MsgBox("This option is only available for a single code", MsgBoxStyle.Information, "Update to Specified Amount")
            'I think it'll be easiest to uncheck everything
            For intCtr As Integer = 0 To lstCodes.Items.Count - 1
               lstCodes.SetItemChecked(intCtr, False)
            Next

         End If
         ' In fixed mode the tree selection is cleared as well, so the user reselects rooms for
         ' the single code.
         With tvwProject  'unselect everything too
            For Each myTVNode In .Nodes
               myTVNode.Checked = False

               For Each myTVchildNode In myTVNode.Nodes
                  myTVchildNode.Checked = False
                  For Each myTVgrandchildNode In myTVchildNode.Nodes
                     myTVgrandchildNode.Checked = False
                  Next
               Next
            Next
         End With
         chkAllCodes.Enabled = False
         ' Unchecking fires chkAllCodes_CheckedChanged, which unchecks every code.
         chkAllCodes.Checked = False
      Else
         chkAllCodes.Enabled = True
      End If

      If rdoPercent.Checked = True Then
         lblMFactor.Text = "Percentage"
         ' Setting Maximum or Minimum below or above the current Value clamps the Value. For
         ' example, 5000 in dollar mode becomes 1000 when switching to percent.
         nMFactor.Maximum = 1000
         nMFactor.Minimum = -1000
         lblLFactor.Text = "Percentage"
         nLFactor.Maximum = 1000
         nLFactor.Minimum = -1000
      Else
         lblMFactor.Text = "Dollar Amount"
         nMFactor.Maximum = 99999
         nMFactor.Minimum = -99999
         lblLFactor.Text = "Dollar Amount"
         nLFactor.Maximum = 99999
         nLFactor.Minimum = -99999

      End If

   End Sub

   Private Sub lstCodes_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstCodes.ItemCheck
      ' ItemCheck fires before CheckedItems changes, so a count above 0 means some other code is
      ' already checked. Only a new check is blocked in fixed mode; unchecking is always allowed.
      If rdoFixed.Checked = True And lstCodes.CheckedItems.Count > 0 And e.CurrentValue = CheckState.Unchecked Then

         MsgBox("This option is only available for a single code", MsgBoxStyle.Information, "Update to Specified Amount")
         e.NewValue = CheckState.Unchecked
      End If
   End Sub

   Private Sub chkEntireEstimate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEntireEstimate.CheckedChanged
      'select everything
      Dim myNode As TreeNode
      For Each myNode In tvwProject.Nodes
         ' Only top-level nodes are set here; AfterCheck carries the change to the combined parts
         ' and rooms.
         myNode.Checked = chkEntireEstimate.Checked
      Next
   End Sub

   Private Sub chkAllCodes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllCodes.CheckedChanged
      'select/deselect all codes
      For intCtr As Integer = 0 To lstCodes.Items.Count - 1
         lstCodes.SetItemChecked(intCtr, chkAllCodes.Checked)
      Next
   End Sub

   Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
      'This is the main routine.  We take the info comfing in from the form and decide which parts of the project to
      'iterate through to make changes.  This is to minimize the impact of looking at every line.

      'Check to see if anything is missing
      If nMFactor.Value = 0 And nLFactor.Value = 0 Then
         MsgBox("Choose a factoring value that is not zero", MsgBoxStyle.Exclamation, "Zero factoring value")
         Exit Sub
      End If
      If lstCodes.CheckedItems.Count = 0 Then
         MsgBox("Choose one or more codes to apply the factoring to", MsgBoxStyle.Exclamation, "No codes selected")
         Exit Sub
      End If

      'Build a collection containing all the codes we want to change.

      Dim strParts() As String
      Dim coll As New Collection
      For Each strLineItem As String In lstCodes.CheckedItems
         strParts = Split(strLineItem, vbTab)
         Try
            ' Trim strips the padding DisplayCodes added, so this key matches the trimmed task
            ' fields checked below. A duplicate key makes Collection.Add throw, which the Catch
            ' swallows.
            coll.Add(Trim(strParts(0)) & "|" & Trim(strParts(1)) & "|" & Trim(strParts(2)), _
               Trim(strParts(0)) & "|" & Trim(strParts(1)) & "|" & Trim(strParts(2)))
         Catch
            'Ignore duplicates
         End Try
      Next

      'Iterate through our project, finding the line items that we want to change
      Dim intCodesFound As Integer = 0 'how many applicable codes have we found
      Dim range As New Collection ' A pool of valid lines to mess with
      Try
         For Each tvBuilding As TreeNode In tvwProject.Nodes

            For Each tvRoom As TreeNode In tvBuilding.Nodes
               ' Room nodes are told apart from combined-building nodes only by ImageIndex 2 as
               ' set in BuildTreeView. Only the room checkboxes decide the selection, not building
               ' checks.
               If tvRoom.ImageIndex = 2 And tvRoom.Checked = True Then

                  For Each myBuilding As clsBuilding In myProject.Buildings
                     If myBuilding.Name = tvBuilding.Name Then
                        For Each myRoom As clsRoom In myBuilding.Rooms
                           If myRoom.Name = tvRoom.Name Then
                              For Each myTask As clsTask In myRoom.colTasks
                                 'Is the line item part of the codes we are factoring?
                                 If coll.Contains(Trim(myTask.Section) & "|" & _
                                                  Trim(myTask.Code) & "|" & _
                                                  Trim(myTask.Definition)) Then
                                    ' This counts matching tasks, not rooms, so the confirmation
                                    ' reports line items.
                                    intCodesFound = intCodesFound + 1
                                    Try
                                       ' The Collection key makes each building and room enter
                                       ' range once, however many matching tasks it holds.
                                       ' Together with the unique keys in coll, each matching task
                                       ' is factored once per Apply.
                                       range.Add(tvBuilding.Name & "|" & tvRoom.Name, tvBuilding.Name & "|" & tvRoom.Name)
                                    Catch
                                       'ignore duplicates
                                    End Try
                                 End If
                              Next

                           End If
                        Next

                     End If

                  Next

               End If
               ' For a room node this loop finds nothing. For a combined-building node it visits
               ' that part's rooms, whose owning building is the combined node's full name.
               For Each tvCombinedPart As TreeNode In tvRoom.Nodes
                  If tvCombinedPart.ImageIndex = 2 And tvCombinedPart.Checked = True Then

                     For Each myBuilding As clsBuilding In myProject.Buildings
                        If myBuilding.Name = tvRoom.Name Then
                           For Each myRoom As clsRoom In myBuilding.Rooms
                              If myRoom.Name = tvCombinedPart.Name Then
                                 For Each myTask As clsTask In myRoom.colTasks
                                    'Is the line item part of the codes we are factoring?
                                    If coll.Contains(Trim(myTask.Section) & "|" & _
                                                     Trim(myTask.Code) & "|" & _
                                                     Trim(myTask.Definition)) Then
                                       intCodesFound = intCodesFound + 1
                                       Try
                                          range.Add(tvRoom.Name & "|" & tvCombinedPart.Name, tvRoom.Name & "|" & tvCombinedPart.Name)
                                       Catch
                                          'ignore duplicates
                                       End Try
                                    End If
                                 Next
                              End If
                           Next
                        End If
                     Next
                  End If
               Next
            Next

         Next
      Catch
      End Try

      ' Did we find anything?
      If intCodesFound = 0 Then
         MsgBox("There are no codes to be updated in the rooms that you have selected", _
            MsgBoxStyle.Exclamation, "No applicable codes")
         Exit Sub
      End If

      ' Otherwise, Ask for confirmation
      If MsgBox("This update will affect " & intCodesFound & " line items" & vbCrLf & "OK to continue?", MsgBoxStyle.YesNoCancel Or _
         MsgBoxStyle.Question, "Proceed with update?") <> MsgBoxResult.Yes Then Exit Sub

      Dim intMaterialandLabor As Integer = 2 'Assume nobody is so stupid to not change one.... Ha
      If chkSame.Checked Then
         'Make the labor number equal the material number so it doesn't matter which one we actually use
         nLFactor.Value = nMFactor.Value
      End If
      ' This runs after the chkSame copy, so the hidden labor box, which chkSame zeroed, is not
      ' read as "materials only". The codes are 2 = both, 1 = labor only and 0 = materials only,
      ' matching FactorPricing. For example M 10 and L 0 gives 0, so labor is left untouched.
      If nMFactor.Value = 0 Then intMaterialandLabor = 1
      If nLFactor.Value = 0 Then intMaterialandLabor = 0
      Me.Cursor = Cursors.WaitCursor
      For Each strItem As String In coll
         ' This assumes section, code and definition hold no "|".
         Dim aryCodeParts() As String = Split(strItem, "|")
         'Change only the lines called out, and only if the room is amongst the selection

         For Each strRange As String In range
            Dim aryRange() As String = Split(strRange, "|")
            ' A range entry splits into three parts only for a combined part, because the combined
            ' building's own name already holds a "|". For example "Main|Garage|Bay 1" gives
            ' building "Main|Garage" and room "Bay 1", while "Main|Kitchen" gives building "Main"
            ' and room "Kitchen". Room names are assumed to hold no "|".
            If UBound(aryRange) > 1 Then
               'combined parts
               FactorPricing(aryRange(0) & "|" & aryRange(1), aryRange(2), aryCodeParts(0), aryCodeParts(1), _
               aryCodeParts(2), intMaterialandLabor, nMFactor.Value, nLFactor.Value, rdoPercent.Checked, rdoFixed.Checked)
            Else
               'not combined parts
               FactorPricing(aryRange(0), aryRange(1), aryCodeParts(0), aryCodeParts(1), aryCodeParts(2), _
               intMaterialandLabor, nMFactor.Value, nLFactor.Value, rdoPercent.Checked, rdoFixed.Checked)
            End If

         Next
      Next

      Me.Cursor = Cursors.Arrow
      MsgBox("Factoring complete", MsgBoxStyle.Information, "Done")
      ' Both lists are rebuilt so that changed tasks are reflected.
      BuildTreeView()  'Refresh with new prices
      DisplayCodes()
   End Sub

   Private Sub chkSame_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSame.CheckedChanged
      'If something is the same, don't show the second control
      If chkSame.Checked Then
         grpLabor.Visible = False
         ' The labor box is reset while hidden. btnApply copies the material value into it before
         ' use.
         nLFactor.Value = 0
         grpMaterial.Text = "Materials and Labor"
      Else
         grpLabor.Visible = True
         grpMaterial.Text = "Materials"
      End If
   End Sub

   Private Sub FactorPricing(ByVal Building As String, _
                             ByVal RoomName As String, _
                             ByVal Section As String, _
                             ByVal Code As String, _
                             ByVal Definition As String, _
                             ByVal MaterialAndLabor As Integer, _
                             ByVal MFactorValue As Single, _
                             ByVal LFactorValue As Single, _
                             ByVal Percentage As Boolean, _
                             ByVal FixedValue As Boolean)

      'Factor the cost of a single line item of the estimate
      'Material and Labor can be either a % or a $ depending on other controls
      Building = Trim(Building)
      RoomName = Trim(RoomName)
      Section = Trim(Section)
      Code = Trim(Code)
      Definition = Trim(Definition)
      With myProject
         For Each myBuilding As clsBuilding In .Buildings
            If myBuilding.Name = Building Then
               For Each room As clsRoom In myBuilding.Rooms
                  If room.Name = RoomName Then
                     For Each task As clsTask In room.colTasks
                        If Trim(task.Section) = Section And _
                           Trim(task.Code) = Code And _
                           Trim(task.Definition) = Definition Then
                           'We have found an occurence of a code to modify
                           Select Case MaterialAndLabor
                              Case 0 'materials only
                                 If FixedValue Then
                                    ' Fixed mode replaces the cost outright, whatever its previous
                                    ' value.
                                    task.UserMaterialCostPer = MFactorValue
                                 ElseIf Percentage Then
                                    ' Percent is applied to the current user cost: 200 with 15
                                    ' gives 230, and with -100 gives 0.
                                    task.UserMaterialCostPer = task.UserMaterialCostPer + (task.UserMaterialCostPer * MFactorValue / 100)
                                 Else
                                    ' Dollar mode adds the signed amount, so 200 with -25 gives
                                    ' 175.
                                    task.UserMaterialCostPer = task.UserMaterialCostPer + MFactorValue
                                 End If
                              Case 1 'labor only
                                 If FixedValue Then
                                    task.UserLaborCostPer = LFactorValue
                                 ElseIf Percentage Then
                                    task.UserLaborCostPer = task.UserLaborCostPer + (task.UserLaborCostPer * LFactorValue / 100)
                                 Else
                                    task.UserLaborCostPer = task.UserLaborCostPer + LFactorValue
                                 End If
                              Case 2 'materials and labor
                                 If FixedValue Then
                                    task.UserMaterialCostPer = MFactorValue
                                    task.UserLaborCostPer = LFactorValue
                                 ElseIf Percentage Then
                                    task.UserMaterialCostPer = task.UserMaterialCostPer + (task.UserMaterialCostPer * MFactorValue / 100)
                                    task.UserLaborCostPer = task.UserLaborCostPer + (task.UserLaborCostPer * LFactorValue / 100)
                                 Else
                                    task.UserMaterialCostPer = task.UserMaterialCostPer + MFactorValue
                                    task.UserLaborCostPer = task.UserLaborCostPer + LFactorValue
                                 End If
                           End Select
                           ' The room is marked once for each matching task, after its cost
                           ' changes.
                           room.MarkAsDirty()
                        End If
                     Next
                  End If
               Next
            End If
         Next
      End With
   End Sub

End Class
