''' <summary>
''' Creates a new estimate, either blank with defaults from myPreferences or as a copy of an
''' estimate picked in lstEstimates. On Shown it clears the shared myProject and, when CopyFrom is
''' set, reduces the list to that one name; chkTemplateOnly filters the list by template status, and
''' the list handler keeps the selection to one item. On OK the name is checked, a new clsProject is
''' built in myProject, filled from preferences or by CopyProject, saved, and the project list is
''' reloaded before the form hides. Callers read the result through myProject, which stays Nothing
''' until OK passes every check.
''' </summary>
Public Class frmAddEstimate

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A name made only of spaces counts as empty, though the untrimmed text is what gets
        ' stored later.
        If Trim(txtName.Text).Length = 0 Then
            MsgBox("Your new estimate must have a name", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Name is missing")
            Exit Sub
        End If

        ' Apostrophes are removed without telling the user, before the duplicate check, so
        ' "O'Neil" is checked and saved as "ONeil".
        If txtName.Text.Contains("'") Then txtName.Text = Replace(txtName.Text, "'", "")

        'Check that name does not already exist
        If ProjectExists(txtName.Text) > -1 Then
            MsgBox("An estimate with this name already exists", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Cannot Add Estimate")
            Exit Sub
        End If

        ' This check runs after the duplicate check, so the duplicate message wins when both
        ' apply.
        If ValidFileNameCharacters(txtName.Text) = False Then
            MsgBox("Your chosen name contains a character that is not valid for a file name" & vbNewLine & _
                            "Please do not use \ / ? : * "" < > or |", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Invalid character")
            Exit Sub
        End If

        ' myProject is only assigned here, so every earlier exit leaves it as Nothing from Shown.
        myProject = New clsProject
        myProject.ProjectName = txtName.Text

        ' Split on commas: "Smith, John" gives sSplit(0)="Smith" and sSplit(1)=" John", so
        ' CustomerName becomes "John Smith". Text after a second comma is ignored, and a name with
        ' no comma leaves CustomerName unset.
        If myPreferences.ConvertEstimateNameToCustomerName Then
            Dim sSplit() As String
            sSplit = Split(myProject.ProjectName, ",")
            If UBound(sSplit) > 0 Then
                myProject.CustomerName = Trim(sSplit(1)) & " " & Trim(sSplit(0))
            End If
        End If

        ' Status is set before copying so that CopyProject can see a template was asked for and
        ' keep it.
        If chkTemplate.Checked Then myProject.Status = clsProject.EstimateStatus.Template

        ' Copying needs the copy group shown and a selected item; otherwise defaults are used even
        ' when the group is visible.
        If grpCopyEstimate.Visible And lstEstimates.SelectedItems.Count > 0 Then
            'make this a copy
            grpProgress.Visible = True
            Me.Cursor = Cursors.WaitCursor
            lblMessage.Text = "Copying estimate....please wait"
            ' CopyProject fills the myProject already made, so the copy keeps the name typed here,
            ' not the source's name.
            CopyProject(CStr(lstEstimates.SelectedItems(0)))
            LoadProjects()
            Me.Cursor = Cursors.Arrow
            grpProgress.Visible = False
        Else
            'No subject project specified so load from preferences
            myProject.CompanyInfo = myPreferences.NewProjectCompanyInfo
            myProject.BillTo = myPreferences.NewProjectBillTo
            myProject.OpeningStatement = myPreferences.NewProjectOpeningStatement
            myProject.Overhead = myPreferences.DefaultOverhead
            myProject.Profit = myPreferences.DefaultProfit
            myProject.Cumulative = myPreferences.DefaultCumulative
            myProject.SalesTaxPlus = myPreferences.DefaultSalesTaxPlus
            myProject.SalesTaxRate = myPreferences.DefaultSalesTax

            myProject.PriceList = myPreferences.DefaultPriceList
            myProject.SalesTaxApplyBoth = myPreferences.DefaultSalesTaxApplyBoth

            ' Only blank estimates record the running version; copies take the source's value in
            ' CopyProject.
            myProject.CreatedWithiScopeVersion = My.Application.Info.Version.ToString

        End If

        ' Only the value 2 turns sharing on; any other value leaves the project's own default.
        If myPreferences.ShareStats = 2 Then myProject.ShareStats = True

        ' Both branches reach Save, and LoadProjects then refreshes the list so it includes the
        ' new estimate.
        myProject.Save()
        LoadProjects()

        ' Hide keeps this form instance, which is why Shown resets its state each time.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Loads the named source, copies its header fields onto myProject, then recreates each
    ''' building and copies each room through AddBuilding and CopyRoom, moving prgCopy on by one per
    ''' room. myProject must already exist with its new name, because rooms are copied into
    ''' myProject.ProjectName.
    ''' </summary>
    Private Sub CopyProject(ByVal SourceProject As String)

        'This function uses the code from CopyRoom to copy and entire project

        Dim myProjectToCopy As New clsProject
        myProjectToCopy.ProjectName = SourceProject
        myProjectToCopy.Load(True, False)

        'copy everything from source project
        myProject.CustomerName = myProjectToCopy.CustomerName
        myProject.Address = myProjectToCopy.Address
        myProject.City = myProjectToCopy.City
        myProject.State = myProjectToCopy.State
        myProject.ZIP = myProjectToCopy.ZIP

        myProject.LossAddress = myProjectToCopy.LossAddress
        myProject.LossCity = myProjectToCopy.LossCity
        myProject.LossState = myProjectToCopy.LossState
        myProject.LossZIP = myProjectToCopy.LossZIP
        myProject.PriceList = myProjectToCopy.PriceList
        myProject.ZIPMaterialsAdjustment = myProjectToCopy.ZIPMaterialsAdjustment
        myProject.ZIPLaborAdjustment = myProjectToCopy.ZIPLaborAdjustment

        myProject.PolicyNumber = myProjectToCopy.PolicyNumber
        myProject.ClaimNumber = myProjectToCopy.ClaimNumber
        myProject.Adjuster = myProjectToCopy.Adjuster
        myProject.LossDate = myProjectToCopy.LossDate
        myProject.InsuranceCarrier = myProjectToCopy.InsuranceCarrier

        myProject.CompanyInfo = myProjectToCopy.CompanyInfo
        myProject.BillTo = myProjectToCopy.BillTo
        myProject.OpeningStatement = myProjectToCopy.OpeningStatement
        ' The copy gets today's date as its creation date, not the source's date.
        myProject.CreationDate = Date.Today

        myProject.SalesTaxRate = myProjectToCopy.SalesTaxRate
        myProject.Overhead = myProjectToCopy.Overhead
        myProject.Profit = myProjectToCopy.Profit
        myProject.Cumulative = myProjectToCopy.Cumulative
        myProject.SalesTaxPlus = myProjectToCopy.SalesTaxPlus
        myProject.SalesTaxApplyBoth = myProjectToCopy.SalesTaxApplyBoth
        myProject.UserNotes = myProjectToCopy.UserNotes
        myProject.PropertyType = myProjectToCopy.PropertyType
        ' When copying, the source's status is used unless chkTemplate asks for a template.
        If Not chkTemplate.Checked Then myProject.Status = myProjectToCopy.Status
        myProject.TotalValue = myProjectToCopy.TotalValue

        myProject.SerialNo = 0
        myProject.CreatedWithiScopeVersion = myProjectToCopy.CreatedWithiScopeVersion

        'count rooms
        Dim totalRooms As Integer = 0
        Dim bldg As clsBuilding
        Dim bldgm As clsBuilding
        Dim rm As clsRoom

        ' This first pass only counts rooms so the bar's maximum is known in advance; for example,
        ' buildings with 3 and 4 rooms give Maximum 7.
        For Each bldg In myProjectToCopy.Buildings
            totalRooms = totalRooms + bldg.Rooms.Count
        Next

        prgCopy.Maximum = totalRooms

        For Each bldgm In myProjectToCopy.Buildings
            ' Each building is loaded against the source before its Rooms are read, then added to
            ' the new project under the same name.
            bldgm.Load(myProjectToCopy)
            AddBuilding(myProject.ProjectName, bldgm.Name)

            For Each rm In bldgm.Rooms
                ' Building names, room names and room indexes are reused unchanged, so the copy
                ' has the same layout as the source.
                CopyRoom(SourceProject, bldgm.Name, rm.Name, myProject.ProjectName, bldgm.Name, rm.Index, rm.Name, True, True, True, True)
                Try
                    ' The empty Catch swallows the error raised if Value would go past Maximum, so
                    ' the progress bar can never stop the copy.
                    prgCopy.Value = prgCopy.Value + 1
                Catch
                End Try
                ' DoEvents lets the bar and the wait message repaint during a long copy.
                Application.DoEvents()
            Next
        Next


    End Sub

    ''' <summary>
    ''' Set by the caller before showing the form; when not empty, Shown makes it the only list
    ''' entry and selects it. This form never clears it.
    ''' </summary>
    Public CopyFrom As String = ""

    Private Sub frmAddEstimate_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        'initialise everything
        myProject = Nothing

        grpCopyEstimate.Visible = myPreferences.NewProjectOfferCopy
        grpProgress.Visible = False

        ' Unchecking raises CheckedChanged only if the box was checked, and that refills the list
        ' with all projects.
        If myPreferences.NewProjectOfferCopy Then chkTemplateOnly.Checked = False

        ' This runs after any refill, so CopyFrom replaces whatever the list held.
        If CopyFrom.Length > 0 Then
            Me.Text = "Copy Estimate"
            lstEstimates.Items.Clear()
            lstEstimates.Items.Add(CopyFrom)
            lstEstimates.SelectedIndex = 0

        End If

    End Sub

    Private Sub chkTemplateOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTemplateOnly.CheckedChanged
        ' The list is rebuilt from colProjects on each toggle, which drops any selection; when
        ' checked, only templates are listed.
        lstEstimates.Items.Clear()
        Dim proj As clsProject
        For Each proj In colProjects
            If chkTemplateOnly.Checked Then
                If proj.Status = clsProject.EstimateStatus.Template Then lstEstimates.Items.Add(proj.ProjectName)
            Else
                lstEstimates.Items.Add(proj.ProjectName)
            End If
        Next
    End Sub

    Private Sub lstEstimates_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEstimates.SelectedIndexChanged
        ' This keeps the selection to one item: when several are selected, each item not equal to
        ' the first selected one is deselected.
        If lstEstimates.SelectedItems.Count > 1 Then
            Dim i As Integer
            Dim keep As Object = lstEstimates.SelectedItems(0)
            For i = 0 To lstEstimates.Items.Count - 1
                If Not lstEstimates.Items(i).Equals(keep) Then lstEstimates.SelectedItems.Remove(lstEstimates.Items(i))
            Next
        End If

    End Sub

End Class
