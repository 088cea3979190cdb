''' <summary>
''' Shows a table of one room's measurements, plus some building-wide totals, when the form appears.
''' On Shown, each entry of colQuantifiers is split on "|" into a code and a label. The label
''' becomes the row text and the code fills the second column. The code then picks which value of
''' Room or myBuilding fills the value column and which unit fills the last column. Room must be
''' assigned before the form is shown, and selecting any row closes the form.
''' </summary>
Public Class frmRoomCalcs
    ''' <summary>
    ''' The room whose values fill the table. The Shown handler reads it with no check, so it has to
    ''' be set before Show is called.
    ''' </summary>
    Public Room As clsRoom

    Private Sub frmRoomCalcs_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim s As String
        Dim Measure() As String
        Dim Area As Single = 0

        ' Row index of the item just added, so the SubItems calls target that item. It advances
        ' once per pass, in step with Items.Add.
        Dim i As Integer = 0

        ' Clearing first makes item positions start at 0, which keeps them lined up with i.
        lvwCalcs.Items.Clear()

        For Each s In colQuantifiers
            ' Each entry is read as "code|label", so "W|Walls" gives Measure(0) = "W" and
            ' Measure(1) = "Walls". An entry with no "|" yields a one-element array, and
            ' Measure(1) then throws.
            Measure = Split(s, "|")
            lvwCalcs.Items.Add(Measure(1))
            lvwCalcs.Items(i).SubItems.Add(Measure(0))
            ' The codes WA, CA, WCA, FA, PFA and PCA read building totals from myBuilding, and
            ' every other listed code reads from Room. A code that matches no case leaves its row
            ' with only the label and code columns.
            Select Case Measure(0)
                Case "W"    'Width
                    ' Values are formatted to two decimals, so 123.456 shows as "123.46".
                    ' ChrW(178) is a superscript two, which gives "ft²".
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.W, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "WA"
                    lvwCalcs.Items(i).SubItems.Add(Format(myBuilding.WA, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "C"    'Ceiling
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.C, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "CA"
                    lvwCalcs.Items(i).SubItems.Add(Format(myBuilding.CA, "0.00"))    'Building Ceiling Area
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "WC"	'Wall & Ceiling
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.WC, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "WCA"
                    lvwCalcs.Items(i).SubItems.Add(Format(myBuilding.WCA, "0.00"))    'Building Wall& Ceiling Area
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "F"	'Floor
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.F, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "FA"
                    lvwCalcs.Items(i).SubItems.Add(Format(myBuilding.FA, "0.00"))    'Building Floor Area
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "SY"   'Floor
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.SY, "0.00"))
                    ' This is the only value given in square yards rather than feet.
                    lvwCalcs.Items(i).SubItems.Add("yd" & ChrW(178))
                Case "PF"
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.PF, "0.00"))    'Perimeter Floor
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "PFA"
                    lvwCalcs.Items(i).SubItems.Add(Format(myBuilding.PFA, "0.00"))    'Building Perimeter Floor Area
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "PC"
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.PC, "0.00"))    'Perimeter Ceiling
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "PCA"
                    lvwCalcs.Items(i).SubItems.Add(Format(myBuilding.PCA, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "V"	'Volume
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.V, "0.00"))
                    ' ChrW(179) is a superscript three, which gives "ft³" for volume.
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(179))
                Case "SFW" 'Sq. Ft. of Walls
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.SFW, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "LFLW"	 'Lin. Ft. of Ledge Walls
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.LFLW, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "LFSW"	 'Lin. Ft. of Short Walls
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.LFSW, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "SFLW"	 'Sq. Ft. of Ledge Walls
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.SFLW, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "SFSW"	 'Sq. Ft. of Short Walls
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.SFSW, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "ND"
                    ' Counts use the "0" format, with no decimals. The empty unit still fills the
                    ' last column, so every row has four columns.
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.ND, "0"))
                    lvwCalcs.Items(i).SubItems.Add("")
                Case "NW"   'Number of Windows
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.NW, "0"))
                    lvwCalcs.Items(i).SubItems.Add("")
                Case "LFDT" 'Linear Feet of Door or Transition
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.LFDT, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "LFWW" 'Linear Feet of Window Wall
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.LFWW, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "LFWT" 'Linear Feet of Wall Trim
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.LFWT, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "LFCM" 'Linear Feet of Ceiling Molding
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.LFCM, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
                Case "SPOC" 'Number of Outside Corners
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.SPOC, "0"))
                    lvwCalcs.Items(i).SubItems.Add("")
                Case "EW"   'Perimeter wall x wall height - wall openings
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.EW, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft" & ChrW(178))
                Case "EWL"  ' Linear by Perimeter x wall height - wall openings
                    lvwCalcs.Items(i).SubItems.Add(Format(Room.EWL, "0.00"))
                    lvwCalcs.Items(i).SubItems.Add("ft")
            End Select

            ' Alternating colors on each line
            If i Mod 2 = 0 Then
                ' Only rows 0, 2, 4 and so on are tinted, while odd rows keep the list's default
                ' background, which produces the stripes.
                lvwCalcs.Items(i).BackColor = Color.LightYellow
            End If

            ' This is advanced outside the Select Case so that rows with unmatched codes still
            ' count as positions.
            i += 1
        Next

        ' The header names the room whose values are listed above.
        lblSummary.Text = "Measurements for " & Room.Name
    End Sub


    ''' <summary>
    ''' Nothing is done on Load; all filling happens in the Shown handler.
    ''' </summary>
    Private Sub frmRoomCalcs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub lvwCalcs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwCalcs.SelectedIndexChanged

        ' SelectedIndexChanged also fires when the selection is cleared, so the count check closes
        ' the form only when a row is actually selected.
        If lvwCalcs.SelectedItems.Count > 0 Then
            Me.Close()
        End If


    End Sub
End Class
