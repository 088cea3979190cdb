''' <summary>
''' Lets the user assign sections to up to four named groups and saves each section's choice as a
''' pipe-separated filter string. When the form is shown, the four group names are loaded from
''' colSectionFilters into text boxes. Every distinct section name is then listed in each of the
''' four checked list boxes and ticked where that section's filter holds the group's name. Apply
''' rebuilds each section's filter from the ticks and passes it to UpdateSectionFilter, while Cancel
''' only closes. The text boxes must be filled before the lists are ticked, because ticking compares
''' filter tokens against their text.
''' </summary>
Public Class frmSectionGroups

    Private Sub DisplayGroupNames()

        Try
            ' Positions 1 to 4 map to group boxes 1 to 4; any exception ends the loading, so the
            ' boxes after the failing one keep their existing text.
            txtGroup1.Text = colSectionFilters(1)
            txtGroup2.Text = colSectionFilters(2)
            txtGroup3.Text = colSectionFilters(3)
            txtGroup4.Text = colSectionFilters(4)
        Catch ex As Exception
            'likely an error accessing the collection...but not worried
        End Try


    End Sub

    Private Sub DisplaySections()

        ' Clearing first makes a repeated call rebuild the lists rather than append to them.
        lstGroup1.Items.Clear()
        lstGroup2.Items.Clear()
        lstGroup3.Items.Clear()
        lstGroup4.Items.Clear()

        'load the listboxes with sections
        Dim objSection As clsSection
        Dim strGroup() As String
        
        ' Every list gets the same distinct section names in the same order, all unticked, so
        ' sections sharing a name appear once.
        For Each objSection In colSections
            If Not lstGroup1.Items.Contains(objSection.Section) Then
                lstGroup1.Items.Add(objSection.Section, False)
            End If
            If Not lstGroup2.Items.Contains(objSection.Section) Then
                lstGroup2.Items.Add(objSection.Section, False)
            End If
            If Not lstGroup3.Items.Contains(objSection.Section) Then
                lstGroup3.Items.Add(objSection.Section, False)
            End If
            If Not lstGroup4.Items.Contains(objSection.Section) Then
                lstGroup4.Items.Add(objSection.Section, False)
            End If
        Next objSection


        'loop through sections, check to see if filters apply
        Dim i, j, k, m, n As Integer
        For Each objSection In colSections
            'filters could contain more than 1 group
            strGroup = Split(objSection.SectionFilter, "|")
            For i = 0 To UBound(strGroup)
                'first group
                If strGroup(i) = txtGroup1.Text And strGroup(i).Length > 0 Then
                    'find position for each listbox item, check the item
                    For j = 0 To lstGroup1.Items.Count - 1
                        ' Tokens are compared with the untrimmed box text, so a box holding "A "
                        ' does not tick a section whose stored token is "A".
                        If lstGroup1.Items(j) = objSection.Section Then
                            lstGroup1.SetItemChecked(j, True)
                        End If
                    Next j
                End If
                If strGroup(i) = txtGroup2.Text And strGroup(i).Length > 0 Then
                    'find position for each listbox item, check the item
                    For k = 0 To lstGroup2.Items.Count - 1
                        If lstGroup2.Items(k) = objSection.Section Then
                            lstGroup2.SetItemChecked(k, True)
                        End If
                    Next k
                End If
                If strGroup(i) = txtGroup3.Text And strGroup(i).Length > 0 Then
                    'find position for each listbox item, check the item
                    For m = 0 To lstGroup3.Items.Count - 1
                        If lstGroup3.Items(m) = objSection.Section Then
                            lstGroup3.SetItemChecked(m, True)
                        End If
                    Next m
                End If
                If strGroup(i) = txtGroup4.Text And strGroup(i).Length > 0 Then
                    'find position for each listbox item, check the item
                    For n = 0 To lstGroup4.Items.Count - 1
                        If lstGroup4.Items(n) = objSection.Section Then
                            lstGroup4.SetItemChecked(n, True)
                        End If
                    Next n
                End If
            Next i
        Next objSection
    End Sub

    Private Sub frmSectionGroups_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        DisplayGroupNames()
        DisplaySections()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only Apply writes filters, so closing here leaves every section unchanged.
        Me.Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        Dim objSection As clsSection
        ' Matching is by section name, so all sections sharing a name receive the same filter.
        For Each objSection In colSections
            'set filter var to empty
            objSection.SectionFilter = ""
            ' Each filter is rebuilt from scratch in group order 1 to 4; a section ticked under
            ' group 1 "A" and group 3 "C" gets "A|C". A group whose name is blank or only spaces
            ' is skipped, but a non-blank name is stored untrimmed.
            If lstGroup1.CheckedItems.Contains(objSection.Section) And Trim(txtGroup1.Text).Length > 0 Then
                objSection.SectionFilter = txtGroup1.Text
            End If
            If lstGroup2.CheckedItems.Contains(objSection.Section) And Trim(txtGroup2.Text).Length > 0 Then
                If objSection.SectionFilter.Length > 0 Then
                    objSection.SectionFilter = objSection.SectionFilter & "|" & txtGroup2.Text
                Else
                    objSection.SectionFilter = txtGroup2.Text
                End If
            End If
            If lstGroup3.CheckedItems.Contains(objSection.Section) And Trim(txtGroup3.Text).Length > 0 Then
                If objSection.SectionFilter.Length > 0 Then
                    objSection.SectionFilter = objSection.SectionFilter & "|" & txtGroup3.Text
                Else
                    objSection.SectionFilter = txtGroup3.Text
                End If
            End If
            If lstGroup4.CheckedItems.Contains(objSection.Section) And Trim(txtGroup4.Text).Length > 0 Then
                If objSection.SectionFilter.Length > 0 Then
                    objSection.SectionFilter = objSection.SectionFilter & "|" & txtGroup4.Text
                Else
                    objSection.SectionFilter = txtGroup4.Text
                End If
            End If
            'update db
            Call UpdateSectionFilter(objSection.Section, objSection.SectionFilter)
        Next objSection


        ' The form closes only after every section has been passed to UpdateSectionFilter,
        ' including sections whose filter is now empty.
        Me.Close()
    End Sub
End Class
