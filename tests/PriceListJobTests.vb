Imports System.Runtime.ExceptionServices
Imports Mono.Data.Sqlite

''' <summary>Price lists (browse, edit, create, factor, export, import), users and logon, licence, mail to support and about, through the program's forms.</summary>
Public Class PriceListJobTests

    ''' <summary>Answers a file dialog (Mono's form) with the given file, as typed into its file name box.</summary>
    Private Shared Function FileDialog(ByVal d As Form, ByVal name As String) As Boolean
        ' The file name box is the first control whose type is exactly ComboBox (subclasses
        ' excluded) with DropDown style. A form without one is not a file dialog, and False lets
        ' the caller answer it another way. First then throws if neither a Save nor an Open button
        ' is present.
        Dim box = AllControls(d).OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing Then Return False
        box.Text = name
        AllControls(d).OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
        Return True
    End Function

    ''' <summary>Runs act once cond holds, from the message loop then running: a dialog's handler must return before the dialog can close.</summary>
    Private Shared Sub Once(ByVal cond As Func(Of Boolean), ByVal act As Action)
        ' The timer runs on the UI thread every 100 ms. It is stopped and disposed before act, so
        ' act runs once even if it pumps messages or opens a modal dialog itself.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Not cond() Then Exit Sub
                               t.Stop()
                               t.Dispose()
                               act()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers a message box by its title: Yes for the listed titles, OK for the rest.</summary>
    Private Shared Function YesTo(ParamArray ByVal titles() As String) As Action(Of Form)
        ' Setting DialogResult closes the modal box; titles are compared exactly.
        Return Sub(d) d.DialogResult = If(titles.Contains(d.Text), DialogResult.Yes, DialogResult.OK)
    End Function

    ''' <summary>
    ''' Opens Manage Price Lists, runs steps on it while answer gets each dialog it opens; a failing
    ''' step closes the dialogs and is thrown afterwards, so it cannot hang the test.
    ''' </summary>
    Private Shared Sub Manage(ByVal steps As Action(Of frmManagePriceList), ByVal answer As Action(Of Form), Optional ByVal close As Boolean = True)
        Dim m As New frmManagePriceList
        ' Only the first failure is kept, since later ones may follow from it.
        Dim failure As ExceptionDispatchInfo = Nothing
        Answering(Sub(d)
                      Try
                          answer(d)
                      Catch ex As Exception
                          If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                      End Try
                      ' With close on, a dialog that answer left open with no result is cancelled,
                      ' so the modal call returns and the test goes on. Calls that hand work to
                      ' Once pass close False, since their dialog must stay open after answer
                      ' returns.
                      If close AndAlso d.Visible AndAlso d.DialogResult = DialogResult.None Then d.DialogResult = DialogResult.Cancel
                  End Sub,
                  Sub()
                      ' Manage Price Lists is shown modeless, and its load events are processed
                      ' before steps run on it.
                      m.Show()
                      Application.DoEvents()
                      steps(m)
                  End Sub)
        ' The form is disposed before a captured failure is rethrown, and Throw keeps the original
        ' stack trace.
        m.Dispose()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Opens the price-list editor from Manage Price Lists and runs steps on it; other dialogs go to answer.</summary>
    Private Shared Sub Editor(ByVal steps As Action(Of frmPriceList), ByVal answer As Action(Of Form))
        ' The only step clicks the edit button. The editor that opens is modal, so steps run
        ' inside the answer for it, and dialogs that steps open reach answer through the same
        ' handler.
        Manage(Sub(m) m.btnEditPriceList.PerformClick(),
               Sub(d)
                   Dim p = TryCast(d, frmPriceList)
                   If p Is Nothing Then answer(d) : Exit Sub
                   Application.DoEvents()
                   Try
                       steps(p)
                   Finally
                       ' Cancel in Finally closes the editor even when a step throws, so the modal
                       ' call returns and Manage rethrows the failure afterwards.
                       p.btnCancel.PerformClick()
                   End Try
               End Sub)
    End Sub

    ''' <summary>Selects the named sections in the editor's list, as a click does.</summary>
    Private Shared Sub SelectSections(ByVal p As frmPriceList, ParamArray ByVal names() As String)
        ' Selection is set on every item, replacing any earlier one, and events are processed so
        ' the form's selection handlers run.
        For Each i As ListViewItem In p.lvwSections.Items
            i.Selected = names.Contains(i.Text)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Shows a section's sub-section tree (a click on the section) and picks a sub-section.</summary>
    Private Shared Sub OpenSubSection(ByVal p As frmPriceList, ByVal section As String, ByVal sub1 As String)
        SelectSections(p, section)
        ' OnMouseClick is protected, so it is called by reflection on the section list as a single
        ' left click at 5,5. That click fills the sub-section tree, and then the node with key
        ' sub1 is picked.
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(p.lvwSections, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        p.tvwCodes.SelectedNode = p.tvwCodes.Nodes(sub1)
        Application.DoEvents()
    End Sub

    Private Shared Sub SelectCodes(ByVal p As frmPriceList, ParamArray ByVal codes() As String)
        ' Rows keep their code in Tag. Selection is replaced, not added to.
        For Each r As DataGridViewRow In p.dgvCodes.Rows
            r.Selected = codes.Contains(CStr(r.Tag))
        Next
    End Sub

    Private Shared Function GridCodes(ByVal p As frmPriceList) As String()
        Return p.dgvCodes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Tag)).OrderBy(Function(c) c).ToArray()
    End Function

    ''' <summary>The text of a message box (Mono keeps it in a private field of its form).</summary>
    Private Shared Function MessageOf(ByVal d As Form) As String
        ' The first private string field of the form whose name contains text is read. The result
        ' is Nothing when there is none, which the import test guards against with an empty
        ' default.
        Dim f = d.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                 .FirstOrDefault(Function(x) x.FieldType Is GetType(String) AndAlso x.Name.Contains("text"))
        Return If(f Is Nothing, Nothing, CStr(f.GetValue(d)))
    End Function

    <Fact>
    Public Sub PriceListIsSearchedAndASectionIsAddedRenamedHiddenAndDeleted()
        ' Every test here starts from a fresh data folder, so price-list changes do not carry
        ' over.
        DataFolder.Fresh()
        Dim found As String() = Nothing, listed As String() = Nothing
        Editor(Sub(p)
                   ' The phrase is searched for in the code definitions. The three codes found are
                   ' asserted after the editor closes.
                   p.txtKeywords1.Text = "ready for paint"
                   p.btnSearch.PerformClick()
                   found = GridCodes(p)

                   p.btnAddSection.PerformClick()
                   p.chkAllCodes.Checked = True
                   listed = p.lvwSections.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                   SelectSections(p, "ROOF")
                   p.RenameThisSectionToolStripMenuItem.PerformClick()
                   ' A failing assert inside steps is caught by Manage and rethrown after the
                   ' editor and manager close.
                   Assert.True(SectionExists("RFG"))
                   Assert.False(SectionExists("ROOF"))

                   SelectSections(p, "DRY")
                   p.HideTheseSectionsInFutureSearchesToolStripMenuItem.PerformClick()
                   ' Hiding and showing are stored, and SectionIncluded reads them back after each
                   ' click.
                   Assert.False(SectionIncluded("DRY"))
                   SelectSections(p, "DRY")
                   p.ShowTheseSectionsInFutureSearchesToolStripMenuItem.PerformClick()
                   Assert.True(SectionIncluded("DRY"))

                   SelectSections(p, "RFG")
                   ' Delete is confirmed through the Delete Section? title, answered Yes; every
                   ' other message box gets OK.
                   p.DeleteThisSectionToolStripMenuItem.PerformClick()
               End Sub,
               Sub(d)
                   ' frmAddSection serves both adding and renaming. Its name box has no Tag when
                   ' adding and has one when renaming, so the new section gets ROOF and the rename
                   ' gets RFG.
                   Dim s = TryCast(d, frmAddSection)
                   If s Is Nothing Then
                       YesTo("Delete Section?")(d)
                   ElseIf s.txtSection.Tag Is Nothing Then
                       s.txtSection.Text = "ROOF" : s.txtDescription.Text = "Roofing"
                       s.btnOK.PerformClick()
                   Else
                       s.txtSection.Text = "RFG"
                       s.btnOK.PerformClick()
                   End If
               End Sub)
        Assert.Equal({"DRY12", "DRY58", "DRYC12"}, found)
        Assert.Contains("ROOF", listed)
        Assert.False(SectionExists("RFG"))
        ' The DRY section, which none of these steps touches, keeps its definition throughout.
        Assert.Equal("Drywall", SectionDefinition("DRY"))
    End Sub

    <Fact>
    Public Sub CodeIsEditedCopiedCombinedAndDeletedInTheEditor()
        DataFolder.Fresh()
        Dim copy As String = Nothing, combined As String = Nothing, shown As String() = Nothing
        Editor(Sub(p)
                   ' The Repairs sub-section of DRY holds exactly two codes, so the grid can be
                   ' checked whole.
                   OpenSubSection(p, "DRY", "Repairs")
                   Assert.Equal({"DRYMIN", "DRYPAT"}, GridCodes(p))
                   SelectCodes(p, "DRYPAT")
                   p.EditThisCodeToolStripMenuItem.PerformClick()
                   SelectCodes(p, "DRYPAT")
                   p.CopyThisCodeToMakeANewOneToolStripMenuItem.PerformClick()
                   shown = GridCodes(p)
                   SelectCodes(p, "DRYPAT", "DRYMIN")
                   p.CombineTheseTwoCodesIntoOneToolStripMenuItem.PerformClick()
                   ' copy was set by the answer while the copy dialog was open, before
                   ' PerformClick returned, so here it names the new code.
                   SelectCodes(p, copy)
                   p.DeleteThisCodeToolStripMenuItem.PerformClick()
               End Sub,
               Sub(d)
                   Dim a = TryCast(d, frmAddCode)
                   If a Is Nothing Then YesTo("Confirm DELETE")(d) : Exit Sub
                   Application.DoEvents()
                   ' One form serves edit, copy and combine. Add is False for an edit, and a copy
                   ' differs from a combine by an empty CombineCode. The edit puts 70 in cell 2 of
                   ' the first cost row, which the asserts below read as the labor cost.
                   If Not a.Add Then
                       a.txtDefinition.Text = "Drywall patch, hole up to 2 SF"
                       a.dgvCosts.Rows(0).Cells(2).Value = 70
                   ElseIf a.CombineCode.Length = 0 Then
                       copy = a.txtCode.Text
                       a.txtDefinition.Text = "Drywall patch, hole up to 4 SF"
                   Else
                       combined = a.txtCode.Text
                       a.txtDefinition.Text = "Drywall patch with minimum charge"
                   End If
                   a.btnUpdate.PerformClick()
               End Sub)
        Dim patch As clsTask = LoadPriceListItem(P_ConnectionString, "DRY", "DRYPAT")
        Assert.Equal("Drywall patch, hole up to 2 SF", patch.Definition)
        Assert.Equal(70, patch.LaborCostPer)
        Assert.Contains(copy, shown)
        Assert.Contains(CodeProcess(combined, False), {"I", "MC"}) ' the process is taken from the codes combined
        Assert.False(CodeExists("DRY", copy))
        Assert.Equal("Drywall patch with minimum charge", CodeDefinition(combined))
        ' The combined code stores its source codes joined by bars, so they are sorted before the
        ' compare.
        Assert.Equal({"DRYMIN", "DRYPAT"}, Split(CombinedCode("DRY", combined), "|").OrderBy(Function(c) c).ToArray())
    End Sub

    <Fact>
    Public Sub SubSectionIsRenamedCodesMoveAndSectionsArePutInGroups()
        DataFolder.Fresh()
        Dim tree As String() = Nothing, targets As String() = Nothing, grouped As String() = Nothing
        Editor(Sub(p)
                   OpenSubSection(p, "DRY", "Texture")
                   ' The rename prompt falls to the last branch of the answer and gets Finishes,
                   ' and the tree is read right after.
                   p.RenameThisSubsectionToolStripMenuItem.PerformClick()
                   tree = p.tvwCodes.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
                   OpenSubSection(p, "DRY", "Finishes")
                   SelectCodes(p, "DRYKD")
                   ' Moving to a section opens frmMoveSection. Its target list is saved for the
                   ' asserts, it leaves out DRY, the section the code is in, and PNT is chosen.
                   p.MoveTheseCodesToANewSectionToolStripMenuItem.PerformClick()
                   OpenSubSection(p, "DRY", "Repairs")
                   SelectCodes(p, "DRYPAT")
                   ' The sub-section form gets Patches as the first sub-section. SubSections then
                   ' returns four fields joined by bars: Patches followed by three empty ones.
                   p.MoveTheseCodesIntoANewSubsectionToolStripMenuItem.PerformClick()
                   ' Group 4 is named Outside with DEM ticked. Filtering the section list by that
                   ' group then leaves only DEM, and DEM's filter keeps General beside the new
                   ' group.
                   p.PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem.PerformClick()
                   p.cboSectionFilter.SelectedItem = "Outside"
                   grouped = p.lvwSections.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
               End Sub,
               Sub(d)
                   If TypeOf d Is frmMoveSection Then
                       Dim m = CType(d, frmMoveSection)
                       Application.DoEvents()
                       targets = m.cboSections.Items.Cast(Of String).ToArray()
                       m.cboSections.SelectedItem = "PNT"
                       m.btnOK.PerformClick()
                   ElseIf TypeOf d Is frmSectionGroups Then
                       Dim g = CType(d, frmSectionGroups)
                       Application.DoEvents()
                       g.txtGroup4.Text = "Outside"
                       g.lstGroup4.SetItemChecked(g.lstGroup4.Items.IndexOf("DEM"), True)
                       g.btnApply.PerformClick()
                   ElseIf TypeOf d Is frmSubSection Then
                       Dim s = CType(d, frmSubSection)
                       Application.DoEvents()
                       s.cboSub1.Text = "Patches"
                       s.btnUpdate.PerformClick()
                   Else
                       Type(d, "Finishes")
                   End If
               End Sub)
        Assert.Contains("Finishes", tree)
        Assert.DoesNotContain("Texture", tree)
        Assert.Contains("PNT", targets)
        Assert.DoesNotContain("DRY", targets) ' a code is not moved to the section it is in
        Assert.Equal("PNT", CodeSection("DRYKD"))
        Assert.Equal("Patches|||", SubSections("DRYPAT"))
        Assert.Equal({"DEM"}, grouped)
        Assert.Equal("General|Outside", CType(colSections("DEM"), clsSection).SectionFilter)
    End Sub

    <Fact>
    Public Sub PriceListIsCreatedCopiedAndTheActiveOneDeleted()
        DataFolder.Fresh()
        Dim dir As String = myPath.Replace("\", "/")
        ' "craftsman" is taken by Craftsman, as Windows file names are, so the copy asks again.
        Dim names As New Queue(Of String)({"Bad/Name", "Empty", "craftsman", "Spare"})
        ' Each dialog with a text box takes the next queued name, in order. Bad/Name goes to the
        ' first new list and Empty to the second, then two names go to the copy, the first of them
        ' refused. Dialogs without a text box are dismissed.
        Manage(Sub(m)
                   ' A name that can't be a file name makes no list and leaves the active one.
                   m.btnNewPriceList.PerformClick()
                   ' P_DBName still names the original list after the refused name.
                   Assert.Equal("P_Craftsman.mdb", P_DBName)
                   m.btnNewPriceList.PerformClick()
                   ' A new list becomes the active one and is picked in the box.
                   Assert.Equal("P_Empty.mdb", P_DBName)
                   Assert.Equal("Empty", m.cboPriceList.SelectedItem)
                   m.cboPriceList.SelectedItem = "Craftsman"
                   m.btnCopyPriceList.PerformClick()
                   Assert.Equal("Spare", m.cboPriceList.SelectedItem)
                   Assert.Equal("P_Spare.mdb", P_DBName)
               End Sub,
               Sub(d) If AllControls(d).OfType(Of TextBox).Any() Then Type(d, names.Dequeue()) Else Dismiss(d))
        ' The new list has no codes or sections, while the copy holds all 35 codes of its source.
        Assert.Equal(0L, Query("P_Empty.mdb", "SELECT COUNT(*) FROM Codes"))
        Assert.Equal(0L, Query("P_Empty.mdb", "SELECT COUNT(*) FROM Sections"))
        Assert.Equal(35L, Query("P_Spare.mdb", "SELECT COUNT(*) FROM Codes"))

        ' Delete removes the active list, the copy chosen after copying.
        Manage(Sub(m) m.btnDelete.PerformClick(), YesTo("Really DELETE?"))
        ' After the delete the copy's file is gone and the source stays. P_DBName names a file
        ' that still exists.
        Assert.False(File.Exists(dir & "/P_Spare.mdb"))
        Assert.True(File.Exists(dir & "/P_Craftsman.mdb"))
        Assert.True(File.Exists(dir & "/" & P_DBName))
    End Sub

    <Fact>
    Public Sub ListChosenInTheBoxIsFactoredAndDeleted()
        DataFolder.Fresh()
        Dim dir As String = myPath.Replace("\", "/")
        ' The copy is made as a file before Manage opens, so the box lists it. The active list's
        ' connection string and one cost from it are kept for the final check.
        File.Copy(dir & "/P_Craftsman.mdb", dir & "/P_CopyList.mdb")
        Dim craftsman As String = P_ConnectionString
        Dim cost = LoadPriceListItem(craftsman, "DRY", "DRY12").MaterialCostPer
        Manage(Sub(m)
                   ' Factor and delete act on the list chosen in the box, not the active one. Both
                   ' prompts are answered Yes, and the active list's cost is unchanged at the end.
                   m.cboPriceList.SelectedItem = "CopyList"
                   m.nMaterial.Value = 10
                   m.btnFactor.PerformClick()
                   m.btnDelete.PerformClick()
               End Sub, YesTo("Factor Price List", "Really DELETE?"))
        Assert.False(File.Exists(dir & "/P_CopyList.mdb"))
        Assert.Equal(cost, LoadPriceListItem(craftsman, "DRY", "DRY12").MaterialCostPer)
    End Sub

    <Fact>
    Public Sub WholePriceListIsFactoredByPercent()
        DataFolder.Fresh()
        Dim said As String = Nothing
        Manage(Sub(m)
                   ' Material goes up 10% and labor down 20%. DRY12's costs are 0.62 and 1.35, as
                   ' the export test's file shows. So 0.62 × 1.10 = 0.682, rounded to 0.68, and
                   ' 1.35 × 0.80 = 1.08.
                   m.nMaterial.Value = 10
                   m.nLabor.Value = -20
                   m.btnFactor.PerformClick()
               End Sub,
               Sub(d)
                   ' The completion message text is read before YesTo answers it with OK. It
                   ' counts all 35 entries.
                   If d.Text = "Price List Update complete" Then said = MessageOf(d)
                   YesTo("Factor Price List")(d)
               End Sub)
        Dim dry As clsTask = LoadPriceListItem(P_ConnectionString, "DRY", "DRY12")
        Assert.Equal(0.68, Math.Round(dry.MaterialCostPer, 2))
        Assert.Equal(1.08, Math.Round(dry.LaborCostPer, 2))
        Assert.Contains("35 price list entries have had Material Cost increased by 10%", said)
        Assert.Contains("Labor Cost decreased by 20%", said)
    End Sub

    <Fact>
    Public Sub PriceListIsExportedToCsvAndMergedBackIn()
        DataFolder.Fresh()
        ' A unique temp file name keeps runs apart; the file is deleted after the import.
        Dim csv As String = Path.Combine(Path.GetTempPath(), "pricelist-" & Guid.NewGuid.ToString("N") & ".csv")
        Manage(Sub(m) m.btnExport.PerformClick(),
               Sub(d)
                   If TypeOf d Is frmExportPriceList Then
                       Dim x = CType(d, frmExportPriceList)
                       ' Shown opens a file dialog that sets the export path, and FileDialog
                       ' answers it with the csv path. Once then clicks Export after that dialog
                       ' closes. close is False so the export form is not cancelled when the
                       ' answer returns.
                       Once(Function() x.txtExportPath.TextLength > 0, Sub() x.btnExport.PerformClick()) ' after the file dialog of Shown
                   ElseIf Not FileDialog(d, csv) Then
                       Dismiss(d)
                   End If
               End Sub, close:=False)
        Dim lines As String() = File.ReadAllLines(csv)
        ' The first line is the header with 15 columns. 36 lines means the header plus one line
        ' for each of the 35 codes.
        Assert.Equal("Section,Code,Definition,SubSection1,SubSection2,SubSection3,Measure,Process,Quantifier,MaterialCost,LaborCost,Included,CraftsmanGroup,CombineCode,IgnoreZIPCodeAdjustment", lines(0))
        Assert.Equal(36, lines.Length)
        ' Text fields are quoted, and an inch mark inside one is doubled. Empty sub-sections are
        ' quoted empty strings, and an empty combine code is left bare.
        Assert.Contains("DRY,DRY12,""1/2"""" drywall, hung, taped, floated, ready for paint"",""Walls"","""","""",SF,RR,W,0.62,1.35,1,1010,,False", lines)

        ' Change one price and drop one code in the file, then merge it into a list that lost DRY58.
        File.WriteAllLines(csv, lines.Select(Function(l) If(l.StartsWith("DRY,DRY12,"), l.Replace(",0.62,1.35,", ",0.7,1.5,"), l)).Where(Function(l) Not l.StartsWith("DEM,")))
        ' DRY58 is deleted from the stored list while the file still holds its line, so merging
        ' must add it back. The DEM lines dropped from the file leave the stored DEM codes alone,
        ' so the list has 35 codes again.
        DeleteCode("DRY", "DRY58")
        Dim errors As Integer = -1
        Manage(Sub(m) m.btnImport.PerformClick(),
               Sub(d)
                   If TypeOf d Is frmImportPriceList Then
                       Dim i = CType(d, frmImportPriceList)
                       ' The wait lasts until the import form has a path and its header group is
                       ' enabled, both set after the file dialog closes, and then the merge runs.
                       Once(Function() i.grpHeader.Enabled AndAlso i.txtImportPath.TextLength > 0,
                            Sub()
                                i.rdoMerge.Checked = True
                                i.btnImport.PerformClick()
                            End Sub)
                   ElseIf If(MessageOf(d), "").StartsWith("Import completed") Then
                       ' The fourth word of the completion message, index 3 after splitting on
                       ' spaces, is the error count. The -1 set above stays if the message never
                       ' arrives.
                       errors = CInt(MessageOf(d).Split(" "c)(3))
                       Dismiss(d)
                   ElseIf Not FileDialog(d, csv) Then
                       Dismiss(d)
                   End If
               End Sub, close:=False)
        File.Delete(csv)
        Assert.Equal(0, errors)
        Dim dry As clsTask = LoadPriceListItem(P_ConnectionString, "DRY", "DRY12")
        ' The merged price from the edited line replaces the stored 0.62.
        Assert.Equal(0.7, Math.Round(dry.MaterialCostPer, 2))
        Assert.True(CodeExists("DRY", "DRY58"))
        Assert.Equal(35L, Query("P_Craftsman.mdb", "SELECT COUNT(*) FROM Codes"))
    End Sub

    <Fact>
    Public Sub UserAddedInPreferencesLogsOnAtStartAndAWrongPasswordIsRefused()
        DataFolder.Fresh()
        Registered()
        Dim p As New frmPreferences
        p.Show()
        Application.DoEvents()
        ' Every dialog except the User added message gets the name typed in.
        Answering(Sub(d) If d.Text = "User added" Then Dismiss(d) Else Type(d, "Sam"), Sub() Click(p.btnAddUser))
        ' Full logon is turned on and saved, so the next start asks for user and password.
        p.rdoFullLogon.Checked = True
        Answering(AddressOf Dismiss, Sub() Click(p.btnSave))
        p.Dispose()
        Assert.NotEqual(0L, UserExists("Sam"))

        ' At start the logon asks for user and password; a blank password is accepted and a new one set.
        Dim asked As Boolean = False
        ' The start asks through frmLogon, and asked records whether the password group showed. No
        ' password is typed; change password is ticked, with a new one given.
        Dim f As frmProject = Started(Sub(d)
                                          Dim l = TryCast(d, frmLogon)
                                          If l Is Nothing Then Dismiss(d) : Exit Sub
                                          asked = l.grpPassword.Visible
                                          l.txtUserName.Text = "Sam"
                                          l.chkChangePassword.Checked = True
                                          l.txtNewPassword.Text = "s3cret"
                                          l.btnOK.PerformClick()
                                      End Sub)
        f.Dispose()
        Assert.True(asked)
        Assert.Equal("Sam", mySettings.CurrentUser)
        ' The stored password is the hash of the new one from HashText, not the text itself.
        Assert.Equal(New frmLogon().HashText("s3cret"), UserPassword("Sam"))

        Dim again As New frmLogon
        again.Show()
        again.txtUserName.Text = "Sam"
        again.txtPassword.Text = "guess"
        Dim refused As Boolean = False
        ' A wrong password gives this message, and the logon form stays open.
        Answering(Sub(d)
                      refused = d.Text = "Password is not correct"
                      Dismiss(d)
                  End Sub, Sub() again.btnOK.PerformClick())
        Assert.True(refused)
        Assert.True(again.Visible)
        again.Dispose()
    End Sub

    <Fact>
    Public Sub PayingForALicenceOnlyOpensThePaymentLinkAndTheTrialStays()
        DataFolder.Fresh()
        Registered()
        mySettings.TrialMode = True
        ' An annual price of 99 shows on the year option as $99.00 every 12 months.
        mySettings.LicenseAnnual = 99
        Dim expiry As Date = mySettings.ExpiryDate
        Dim a As New frmActivate
        Dim told As New List(Of String)
        Answering(Sub(d)
                      ' Each message is noted as its title and its text, the text read from the
                      ' private msgbox_text field.
                      told.Add(d.Text & ": " & d.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d))
                      Dismiss(d)
                  End Sub,
                  Sub()
                      a.Show()
                      Application.DoEvents()
                      Assert.Equal("$99.00 every 12 months", a.rdoYear.Text)
                      a.btnPay.PerformClick() ' no browser here to take the link: the address is shown
                  End Sub)
        a.Dispose()
        ' The first message is titled with the payment service's name, and the second ends with
        ' the payment address. The trial flag and expiry date are unchanged, so paying only opens
        ' the link.
        Assert.Equal(2, told.Count)
        Assert.StartsWith("Paypal: ", told(0))
        Assert.EndsWith("http://127.0.0.1/pay/annual", told(1))
        Assert.True(mySettings.TrialMode)
        Assert.Equal(expiry, mySettings.ExpiryDate)
    End Sub

    ''' <summary>Waits for a mail whose text contains marker at the local mail server and returns it.</summary>
    Private Shared Function MailWith(ByVal marker As String) As String
        ' MailDir may not exist until the first mail arrives, so it is checked on each pass. Files
        ' are read whole and the first one containing the marker is kept; Nothing is returned if
        ' none appears within the limit of 20.
        Dim found As String = Nothing
        Pump(Function()
                 If Directory.Exists(MailDir) Then
                     found = Directory.GetFiles(MailDir).Select(Function(f) File.ReadAllText(f)).FirstOrDefault(Function(t) t.Contains(marker))
                 End If
                 Return found IsNot Nothing
             End Function, 20)
        Return found
    End Function

    <Fact>
    Public Sub TextMessageToSupportIsMailedToTheSupportGateway()
        DataFolder.Fresh()
        Registered()
        ' A random marker picks this run's mail out of others in the folder.
        Dim marker As String = "help " & Guid.NewGuid.ToString("N")
        Dim f As New frmTextMessage
        Dim said As String = Nothing
        Answering(Sub(d)
                      said = d.Text
                      Dismiss(d)
                  End Sub,
                  Sub()
                      f.Show()
                      f.txtMessage.Text = marker
                      f.btnSendMessage.PerformClick()
                  End Sub)
        f.Dispose()
        Assert.Equal("Message sent", said)
        Dim mail As String = MailWith(marker)
        Assert.NotNull(mail)
        Assert.Contains("sms@localhost", mail)
        ' The customer number is padded to five digits, so 42 becomes 00042, followed by a space
        ' and the message text.
        Assert.Contains("ID:" & Format(mySettings.CustomerNo, "00000") & " " & marker, mail)
    End Sub

    <Fact>
    Public Sub CrashReportIsMailedToSupport()
        DataFolder.Fresh()
        Registered()
        Dim marker As String = "crash " & Guid.NewGuid.ToString("N")
        Dim f As New frmException
        Answering(AddressOf Dismiss,
                  Sub()
                      f.Show()
                      f.txtDetail.Text = marker
                      f.btnSendError.PerformClick()
                  End Sub)
        Dim mail As String = MailWith(marker)
        Assert.NotNull(mail)
        Assert.Contains("support@localhost", mail)
        ' The mail carries the customer number in its text, and the form hides itself after
        ' sending.
        Assert.Contains("iScope Exception from User " & mySettings.CustomerNo, mail)
        Assert.False(f.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AboutAndTheCustomerNumberAreShownFromTheHelpMenu()
        DataFolder.Fresh()
        Registered()
        ' Started takes Dismiss here as the answer for any dialog at start.
        Dim f As frmProject = Started(AddressOf Dismiss)
        Dim about As Form = Nothing, title As String = Nothing
        Answering(Sub(d)
                      If TypeOf d Is frmAbout Then
                          about = d
                          title = CType(d, frmAbout).lblTitle.Text
                      End If
                      Dismiss(d)
                  End Sub,
                  Sub() f.AboutToolStripMenuItem.PerformClick())
        Assert.IsType(Of frmAbout)(about)
        Assert.Equal("iScope5", title)
        Assert.Equal("About iScope5", about.Text)
        ' The help menu item shows the customer number in its own text.
        Assert.Equal("My iScope Customer Number (ID) is " & mySettings.CustomerNo, f.MyIScopeCustomerNumberIDIsToolStripMenuItem.Text)
        f.Dispose()
    End Sub
End Class
