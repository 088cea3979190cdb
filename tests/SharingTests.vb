Imports Mono.Data.Sqlite

''' <summary>Sharing groups, invitations, shared estimates, publishing and cloud backups, through the program's forms.</summary>
Public Class SharingTests

    ''' <summary>Registers this machine as the given person through frmRegister and opens the cloud database.</summary>
    Private Shared Function Customer(ByVal first As String, ByVal email As String) As Integer
        ' CustomerNo is cleared first so the number returned at the end can only come from this
        ' registration and not from one made earlier in the same test.
        mySettings.CustomerNo = 0
        Dim r As New frmRegister
        ' Answering is given Dismiss as its dialog handler, and the form is shown before its
        ' fields are filled and Register is clicked.
        Answering(AddressOf Dismiss, Sub()
                                         r.Show()
                                         r.txtFirstName.Text = first : r.txtLastName.Text = "Test" : r.txtEmail.Text = email
                                         r.btnRegister.PerformClick()
                                     End Sub)
        r.Dispose()
        ' A second, new frmRegister is used only to confirm that the cloud connection can be
        ' opened before the number is handed back.
        Assert.Equal("OK", New frmRegister().GetCloudConnectionString())
        Return mySettings.CustomerNo
    End Function

    ''' <summary>
    ''' The "N" GUID format is 32 hex digits without hyphens, so six of them give names such as
    ''' "Crew 3f9a0c" that do not clash with groups left in the cloud database by earlier runs.
    ''' </summary>
    Private Shared Function Unique(ByVal name As String) As String
        Return name & " " & Guid.NewGuid.ToString("N").Substring(0, 6)
    End Function

    ''' <summary>A local estimate with a kitchen and two priced items.</summary>
    Private Shared Sub MakeEstimate(ByVal name As String)
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.PriceList = "Craftsman"
        myProject.Save()
        AddBuilding(name, "House")
        ' The project is reloaded after AddBuilding so Buildings holds the new building, and
        ' myBuilding is taken from the reloaded object; the same reload is repeated after
        ' InsertRoom for the room.
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        Dim r As New clsRoom
        r.Name = "Kitchen" : r.eLength = "12" : r.eWidth = "10" : r.eHeight = "8"
        InsertRoom(name, "House", 1, "Kitchen", r)
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        myRoom = myBuilding.Rooms("Kitchen")
        ' Each pair is passed to LoadPriceListItem as its last two arguments; the second one is
        ' what the download test later reads back as each task's Code.
        For Each item In {({"DRY", "DRY12"}), ({"DEM", "DEMHAUL"})}
            myTask = LoadPriceListItem(P_ConnectionString, item(0), item(1))
            ' Index starts at the current task count, so the two tasks are keyed "T0" and "T1" and
            ' never collide within the room.
            myTask.Index = myRoom.colTasks.Count
            myTask.Qty = 10
            myRoom.colTasks.Add(myTask, "T" & myTask.Index)
        Next
        ' The tasks were added straight to colTasks, so the room is marked dirty by hand before
        ' everything is saved.
        myRoom.MarkAsDirty()
        SaveAllData()
    End Sub

    ''' <summary>
    ''' Every item's Selected is overwritten, so non-matching items are deselected; if nothing
    ''' matches, the list ends with no selection.
    ''' </summary>
    Private Shared Sub Choose(ByVal lv As ListView, ByVal match As Func(Of ListViewItem, Boolean))
        For Each li As ListViewItem In lv.Items
            li.Selected = match(li)
        Next
    End Sub

    <Fact>
    Public Sub SharingGroupIsCreatedWithAnInviteRenamedAndDeleted()
        DataFolder.Fresh()
        ' Ann registers last, so she is the current user for the rest of the test and manages the
        ' group.
        Dim bob As Integer = Customer("Bob", "bob@example.com")
        Dim ann As Integer = Customer("Ann", "ann@example.com")
        Dim name As String = Unique("Crew")
        Dim renamed As String = Unique("Roofers")
        ' The names are dequeued in the order the dialogs appear: the first typed dialog names the
        ' new group, the second one renames it.
        Dim typed As New Queue(Of String)({name, renamed})
        Dim members As New List(Of Integer)
        Dim f As New frmManageSharing
        Answering(Sub(d)
                      If TypeOf d Is frmEditMemberships Then
                          Dim m = CType(d, frmEditMemberships)
                          ' The memberships dialog holds one member (Ann) the first time it opens,
                          ' so Bob is added; on the second opening he is there and is removed.
                          If m.lvwMembers.Items.Count = 1 Then
                              m.txtUserID.Text = CStr(bob)
                              m.btnAdd.PerformClick()
                          Else
                              Choose(m.lvwMembers, Function(i) i.Text = CStr(bob))
                              m.btnRemove.PerformClick()
                          End If
                          ' The member count is recorded before closing, so members traces each
                          ' visit: 2 after the add, then 1 after the removal.
                          members.Add(m.lvwMembers.Items.Count)
                          m.btnClose.PerformClick()
                      ElseIf d.Text = "Confirm Delete" Then
                          d.DialogResult = DialogResult.Yes
                      ElseIf d.AcceptButton IsNot Nothing AndAlso typed.Count > 0 Then
                          Type(d, typed.Dequeue())
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      f.Show()
                      f.btnAddGroup.PerformClick()
                      Assert.Equal({2}, members)
                      ' Bob's row keeps Status 0 until he answers, the same value the invitation
                      ' test uses for invitations still open.
                      Assert.Equal(0L, Cloud("SELECT Status FROM iScopeShareGroups WHERE GroupName=? AND UserID=?", name, bob))
                      Dim row = f.lvwGroups.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name)
                      Assert.Equal("You", row.SubItems(1).Text)
                      Assert.Equal("1", row.SubItems(2).Text)

                      row.Selected = True
                      f.btnRenameGroup.PerformClick()
                      ' Both the manager's row and Bob's row carry the group name, so a rename
                      ' that reaches every row leaves a count of 2.
                      Assert.Equal(2L, Cloud("SELECT COUNT(*) FROM iScopeShareGroups WHERE GroupName=?", renamed))

                      Choose(f.lvwGroups, Function(i) i.Text = renamed)
                      f.btnGroupMembership.PerformClick()
                      Assert.Equal({2, 1}, members)
                      Assert.Equal(0L, Cloud("SELECT COUNT(*) FROM iScopeShareGroups WHERE GroupName=? AND UserID=?", renamed, bob))

                      Choose(f.lvwGroups, Function(i) i.Text = renamed)
                      f.btnDeleteGroup.PerformClick()
                      Assert.DoesNotContain(renamed, f.lvwGroups.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                      ' Neither the old name nor the new one may keep any row once the group is
                      ' deleted.
                      Assert.Equal(0L, Cloud("SELECT COUNT(*) FROM iScopeShareGroups WHERE GroupName IN (?,?)", name, renamed))
                  End Sub)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InvitationsAreAcceptedOrDeclinedAtStart()
        DataFolder.Fresh()
        Dim bob As Integer = Customer("Bob", "bob@example.com")
        ' Ann registers last, so the Status 0 rows below are invitations waiting for the current
        ' user.
        Dim ann As Integer = Customer("Ann", "ann@example.com")
        Dim roofers As String = Unique("Roofers"), painters As String = Unique("Painters")
        For Each g In {roofers, painters}
            Cloud("INSERT INTO iScopeShareGroups (GroupName,UserID,ManagedBy,Status) VALUES (?,?,?,1)", g, bob, bob)
            Cloud("INSERT INTO iScopeShareGroups (GroupName,UserID,ManagedBy,Status) VALUES (?,?,?,0)", g, ann, bob)
        Next
        ' Checking that invitations are waiting first makes sure frmSharingInvitation has a reason
        ' to appear at start.
        Assert.True(InvitesWaiting() > 0)
        Dim listed As New List(Of String)
        Dim f As frmProject = Started(Sub(d)
                                          If TypeOf d Is frmSharingInvitation Then
                                              Dim s = CType(d, frmSharingInvitation)
                                              For i As Integer = 0 To s.lstInvites.Items.Count - 1
                                                  listed.Add(CStr(s.lstInvites.Items(i)))
                                                  ' Only the Roofers entry is ticked; the " - " suffix
                                                  ' keeps a group whose name merely begins with the
                                                  ' same text from matching.
                                                  s.lstInvites.SetItemChecked(i, CStr(s.lstInvites.Items(i)).StartsWith(roofers & " - "))
                                              Next
                                              s.btnOK.PerformClick()
                                          Else
                                              Dismiss(d)
                                          End If
                                      End Sub)
        f.Dispose()
        Assert.Contains(roofers & " - managed by " & UserName(bob), listed)
        Assert.Contains(painters & " - managed by " & UserName(bob), listed)
        ' An accepted invitation becomes Status 1, while a declined one is left with a null Status
        ' (next line), and neither counts as waiting afterwards.
        Assert.Equal(1L, Cloud("SELECT Status FROM iScopeShareGroups WHERE GroupName=? AND UserID=?", roofers, ann))
        Assert.Equal(DBNull.Value, Cloud("SELECT Status FROM iScopeShareGroups WHERE GroupName=? AND UserID=?", painters, ann))
        Assert.Equal(0, InvitesWaiting())
    End Sub

    <Fact>
    Public Sub SharedEstimateIsDownloadedIntoAnotherUsersEstimates()
        DataFolder.Fresh()
        Dim bob As Integer = Customer("Bob", "bob@example.com")
        Dim cy As Integer = Customer("Cy", "cy@example.com")
        ' Registered last, Ann is the one who shares; the rows below put her with Cy in one group
        ' and with Bob in the other, all accepted.
        Dim ann As Integer = Customer("Ann", "ann@example.com")
        Dim crew As String = Unique("Crew")
        Dim other As String = Unique("Other")
        For Each m In {({other, ann}), ({other, cy}), ({crew, ann}), ({crew, bob})}
            Cloud("INSERT INTO iScopeShareGroups (GroupName,UserID,ManagedBy,Status) VALUES (?,?,?,1)", m(0), m(1), ann)
        Next
        MakeEstimate("Cloud Kitchen")

        ' Ann shares it with her group from the estimate list.
        Dim offered As New List(Of String)
        Dim ann1 As frmProject = Started(AddressOf Dismiss)
        Answering(Sub(d)
                      If TypeOf d Is frmShareWith Then
                          Dim s = CType(d, frmShareWith)
                          For Each li As ListViewItem In s.lvwShareWith.Items
                              ' The third column holds the other member's customer number, which
                              ' the asserts after the upload check for both groups.
                              offered.Add(li.Text & "|" & li.SubItems(2).Text)
                              li.Selected = (li.Text = crew)
                          Next
                          s.btnOK.PerformClick()
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      Choose(ann1.lvwProjects, Function(i) i.Text = "Cloud Kitchen")
                      ann1.UploadThisEstimateToTheCloudToolStripMenuItem.PerformClick()
                      ' Pump waits, up to 30, until the share row reaches the cloud, since the
                      ' upload does not finish within the click.
                      Pump(Function() CLng(Cloud("SELECT COUNT(*) FROM iScopeShares WHERE GroupName=?", crew)) > 0, 30)
                  End Sub)
        ann1.Dispose()
        Assert.Contains(crew & "|" & bob, offered)
        Assert.Contains(other & "|" & cy, offered)
        ' Only the chosen group gets it.
        Assert.Equal(0L, CLng(Cloud("SELECT COUNT(*) FROM iScopeShares WHERE GroupName=?", other)))
        ' DownloadUsers joins Ann's and Bob's customer numbers with "|".
        Assert.Equal(ann & "|" & bob, Cloud("SELECT DownloadUsers FROM iScopeShares WHERE GroupName=? AND EstimateName='Cloud Kitchen'", crew))

        ' Bob, on a PC of his own, downloads a copy.
        DataFolder.Fresh()
        File.Delete(myPath.Replace("\", "/") & "/_L")
        ' Registering again with Bob's email gives back his existing customer number, so the share
        ' is still his.
        Assert.Equal(bob, Customer("Bob", "bob@example.com"))
        Dim done As Boolean
        Dim bob1 As frmProject = Started(AddressOf Dismiss)
        Answering(Sub(d)
                      If d.Text = "Download complete" Then done = True
                      Dismiss(d)
                  End Sub,
                  Sub()
                      ' The list type is switched before choosing, and exactly one row must match
                      ' so the download acts on the crew's estimate.
                      bob1.cboProjectsType.SelectedIndex = 1
                      Choose(bob1.lvwCloud, Function(i) i.SubItems(1).Text = crew)
                      Assert.Equal(1, bob1.lvwCloud.SelectedItems.Count)
                      bob1.DownloadACopyOfThisEstimateToolStripMenuItem.PerformClick()
                      Pump(Function() done, 30)
                  End Sub)
        bob1.Dispose()
        Assert.True(done)

        LoadProjects()
        Dim copy As clsProject = colProjects.Cast(Of clsProject).Single(Function(p) p.ProjectName = "Cloud Kitchen")
        copy.Load(True, False)
        Assert.False(copy.Locked)
        Dim kitchen As clsRoom = CType(copy.Buildings(1), clsBuilding).Rooms("Kitchen")
        Assert.Equal({"DRY12", "DEMHAUL"}, kitchen.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).ToArray())
        ' The downloaded copy keeps the serial number recorded with the share.
        Assert.Equal(CLng(Cloud("SELECT SerialNo FROM iScopeShares WHERE GroupName=?", crew)), ProjectSerialNo("Cloud Kitchen"))
    End Sub

    <Fact>
    Public Sub EstimateIsPublishedFromTheEstimateList()
        DataFolder.Fresh()
        Customer("Ann", "ann@example.com")
        MakeEstimate("Web Kitchen")
        ' A second, unpublished estimate lets the menu check below tell the two apart.
        MakeEstimate("Plain Kitchen")
        SavePreference("R7", Path.GetTempPath())
        Dim asked As Boolean
        Dim f As frmProject = Started(AddressOf Dismiss)
        Answering(Sub(d)
                      If TypeOf d Is frmPublish Then
                          CType(d, frmPublish).btnPublish.PerformClick()
                          CType(d, frmPublish).btnClose.PerformClick()
                      Else
                          ' Answering Yes to "Complete" is recorded in asked; every other dialog
                          ' is dismissed.
                          If d.Text = "Complete" Then asked = True : d.DialogResult = DialogResult.Yes Else Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, Function(i) i.Text = "Web Kitchen")
                      f.PublishThisEstimateToolStripMenuItem.PerformClick()
                  End Sub)
        f.Dispose()
        Dim serial As Long = ProjectSerialNo("Web Kitchen")
        Assert.True(asked)
        Assert.True(serial > 0)
        ' EstimateIsPublished gives the publishing date for a published serial and Nothing once
        ' the copy is deleted.
        Assert.Equal(Today, EstimateIsPublished(serial).Date)
        ' The clipboard holds the download link, ending in the estimate's serial number.
        Assert.Equal("http://www.estimateserver.example/iScopeDownload.aspx?ID=" & serial, Clipboard.GetText())
        Assert.True(CType(Cloud("SELECT PDFFile FROM iScopePublished WHERE ID=?", serial), Byte()).Take(4).SequenceEqual({37, 80, 68, 70}), "the published file is a PDF")
        ' At the next start the published copy's menu items are on for the published estimate only; deleting the copy clears its Published column.
        f = Started(AddressOf Dismiss)
        Dim web As ListViewItem = f.lvwProjects.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Web Kitchen")
        For Each name In {"Plain Kitchen", "Web Kitchen"}
            Choose(f.lvwProjects, Function(i) i.Text = name)
            ' The parent menu is opened for each selection before the item's Enabled is read, so
            ' the state matches the selected row.
            f.EstimateToolStripMenuItem.PerformClick()
            Assert.Equal(name = "Web Kitchen", f.DeletePublishedEstimateToolStripMenuItem.Enabled)
        Next
        Dim value As String = web.SubItems(6).Text
        Answering(Sub(d) d.DialogResult = If(d.Text = "Confirm DELETE", DialogResult.Yes, DialogResult.OK),
                  Sub() f.DeletePublishedEstimateToolStripMenuItem.PerformClick())
        ' Column 6 keeps its text while column 8 is emptied.
        Assert.Equal({value, ""}, {web.SubItems(6).Text, web.SubItems(8).Text})
        Assert.Equal(Nothing, EstimateIsPublished(serial))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CloudBackupAndRestoreStayClosedInTrial()
        DataFolder.Fresh()
        Customer("Ann", "ann@example.com")
        SavePreference("B1", "1")
        Dim dir As String = myPath.Replace("\", "/")
        ' Older automatic backups are removed so that Single below finds only the one made by this
        ' exit.
        For Each old In Directory.GetFiles(dir, "iScope5_AutoBackUp*")
            File.Delete(old)
        Next
        Dim f As frmProject = Started(AddressOf Dismiss)
        Assert.True(mySettings.TrialMode)
        ' The preference saved above is read back as CloudBackup = 1, so only trial mode can keep
        ' the backup local.
        Assert.Equal(1, myPreferences.CloudBackup)
        Answering(AddressOf Dismiss, Sub() f.Close())
        Dim local As String = Directory.GetFiles(dir, "iScope5_AutoBackUp*.mdb").Single()
        Dim name As String = Path.GetFileNameWithoutExtension(local)
        ' The name ends in "yyyyMMdd_HHmmss", which is 8 + 1 + 6 = 15 characters, so the last 15
        ' are parsed as the backup's time.
        Dim stamp As Date = Date.ParseExact(name.Substring(name.Length - 15), "yyyyMMdd_HHmmss", Nothing)
        Assert.DoesNotContain(stamp, LoadCloudBackups().Cast(Of Date))
        Assert.False(File.Exists(Path.ChangeExtension(local, ".zip")))

        Dim r As New frmDBRestore
        r.Show()
        ' Online restore stays disabled, and the backup this exit made is the first one listed.
        Assert.False(r.rdoOnline.Enabled)
        Assert.Equal("Automatic (on program exit)", r.lvwBackUps.Items(0).SubItems(1).Text)
        r.Dispose()
    End Sub

    <Fact>
    Public Sub ExitOffersTheCloudBackupUntilAnswered()
        DataFolder.Fresh()
        Customer("Ann", "ann@example.com")
        Dim f As frmProject = Started(AddressOf Dismiss)
        Dim told As New List(Of String)
        Answering(Sub(d)
                      told.Add(d.Text)
                      ' Only the exit is confirmed; the cloud backup offer and anything else are
                      ' cancelled.
                      d.DialogResult = If(d.Text = "Confirm Exit", DialogResult.Yes, DialogResult.Cancel)
                  End Sub, Sub() f.Close())
        Assert.Equal({"Confirm Exit", "Automatic Cloud Backup"}, told)
        ' The preferences are reloaded so the assert reads what was saved, not the value left in
        ' memory.
        LoadPreferences()
        Assert.Equal(-1, myPreferences.CloudBackup)
    End Sub

    <Fact>
    Public Sub CloudBackupComesBackAsTheDatabase()
        DataFolder.Fresh()
        Customer("Ann", "ann@example.com")
        SavePreference("G1", "Restored house")
        Dim dir As String = myPath.Replace("\", "/")
        ' The time is formatted and parsed again to drop fractions of a second, so stamp equals
        ' the time written into the file name.
        Dim stamp As Date = CDate(Format(Now.AddMinutes(-7), "yyyy-MM-dd HH:mm:ss"))
        Dim name As String = "iScope5_AutoBackUp_" & Format(stamp, "yyyyMMdd_HHmmss")
        ' The backup is a byte copy of the live database, and its bytes are kept for the
        ' comparison at the end.
        File.Copy(dir & "/brinoRel.mdb", dir & "/" & name & ".mdb", True)
        Dim saved As Byte() = File.ReadAllBytes(dir & "/" & name & ".mdb")
        fpw = New frmPleaseWait
        OnlineBackup()
        ' Both local files are deleted so the file compared below can only have come from the
        ' cloud.
        File.Delete(dir & "/" & name & ".mdb")
        File.Delete(dir & "/" & name & ".zip")

        ' The backup is looked up by its stamp and saved as a zip, which is then extracted back
        ' into the data folder.
        Assert.True(GetCloudBackup(myPath & "\" & name & ".zip", stamp))
        ExtractZipFile(myPath & "\" & name & ".zip", "", myPath)
        Assert.Equal(saved, File.ReadAllBytes(dir & "/" & name & ".mdb"))
    End Sub

    <Fact>
    Public Sub KnownEmailGetsItsCustomerNumberBack()
        DataFolder.Fresh()
        Dim ann As Integer = Customer("Ann", "ann@example.com")
        Dim bob As Integer = Customer("Bob", "bob@example.com")
        Assert.NotEqual(ann, bob)
        ' Bob registered last, so CustomerNo is his while the name and email are set to Ann's.
        mySettings.FirstName = "Ann" : mySettings.Email = "ann@example.com"
        ' Call lets the statement begin with New, so the check runs on a throwaway form that is
        ' never shown.
        Call New frmRegister().OnlineCheck(False)
        Assert.Equal(ann, mySettings.CustomerNo)
    End Sub
End Class
