' Turns a room's entered dimensions into measured quantities, and loads, saves and prices the
' room. Calculate converts the e-prefixed strings to Single values and imperial strings, then
' derives areas, perimeters and volume for the ceiling type. It adjusts them for openings,
' fixtures and offset rooms, copies the results into Quantifier, and re-evaluates each task's
' quantity formula from them. Load reads the room, its openings, fixtures, offsets (child rooms
' loaded recursively) and, for top-level rooms, its tasks, then recalculates. Save rewrites the
' same rows only when the room or a task is dirty. The cost functions total the task values using
' tax and overhead/profit settings from myProject and myPreferences.
Imports System.Data.OleDb

Public Class clsRoom
    Inherits SaveableObject

    Public Index As Integer
    Public Name As String
    ''' <summary>
    ''' An empty Parent marks a top-level room; Load, Save and the LFCM rule in Calculate all branch
    ''' on Parent.Length, and only top-level rooms load and save tasks.
    ''' </summary>
    Public Parent As String = ""
    ''' <summary>
    ''' The e-prefixed dimensions are the entered text; Calculate turns blank length, width or
    ''' height into "0" before converting, and leaves the three optional ones blank if they are not
    ''' numeric.
    ''' </summary>
    Public eLength As String
    Public eWidth As String
    Public eHeight As String
    Public eHeightTallWall As String = ""
    Public eHeightToPeak As String = ""
    Public eShortWallToPeak As String = ""
    ''' <summary>
    ''' Written only by Calculate, from the matching dec values through ToImperial, so they are
    ''' stale until Calculate runs.
    ''' </summary>
    Public impLength As String
    Public impWidth As String
    Public impHeight As String
    Public impHeightTallWall As String = ""
    Public impHeightToPeak As String = ""
    Public impShortWallToPeak As String = ""
    ''' <summary>
    ''' Single values parsed from the e-prefixed strings; every area, perimeter and volume below is
    ''' computed from these.
    ''' </summary>
    Public decLength As Single
    Public decWidth As Single
    Public decHeight As Single
    Public decHeightTallWall As Single = 0
    Public decHeightToPeak As Single = 0
    Public decShortWallToPeak As Single = 0
    ''' <summary>
    ''' Rebuilt by every complete Calculate run, keyed by the short codes below plus six building
    ''' totals; task formulas are evaluated against it.
    ''' </summary>
    Public Quantifier As New Collection
    ''' <summary>
    ''' Compared with eCeilingType.Flat, Peaked and Sloped in Calculate; any other value keeps the
    ''' flat-box figures but skips the long/short wall block.
    ''' </summary>
    Public CeilingType As Integer = 0
    ''' <summary>
    ''' Each total from here to EWL is recomputed in Calculate and added to Quantifier under its own
    ''' field name.
    ''' </summary>
    Public PF As Single = 0 'Perimeter Feet
    Public PC As Single = 0 'Perimeter Ceiling
    Public W As Single = 0 'Wall Area
    Public C As Single = 0 'Ceiling Area
    Public WC As Single = 0 'Wall/Ceiling Area
    Public F As Single = 0 'Floor Area
    Public SY As Single = 0 '1 SY = 9 SF
    Public V As Single = 0 'Volume
    Public ND As Single = 0 'Number of Doors
    Public NW As Single = 0 'Number of Windows
    Public SFW As Single = 0 'Square Feet of Windows
    Public LFDT As Single = 0 'Linear Feet Door Trim
    Public LFWW As Single = 0 'Linear Feet Window Width
    Public LFWT As Single = 0 'Linear Feet Window Trim
    Public LFCM As Single = 0 'Linear Feet Ceiling Molding
    Public SPOC As Single = 0 'SP on Center - Interchangeable with SP (Outlets) when 1 = 1/lft
    Public EW As Single = 0 'Exterior Wall (Square Feet)
    Public EWL As Single = 0 'Exterior Wall (Liner Feet)
    Public SFLW As Single = 0 'Square Feet on Long Wall
    Public SFSW As Single = 0 'Square Feet on Short Wall
    Public LFLW As Single = 0 'Linear Feet on Long Wall
    Public LFSW As Single = 0 'Linear Feet on Short Wall
    ''' <summary>
    ''' Four characters, each read by position in Calculate: a "Y" in position 1 or 2 counts a
    ''' length wall as exterior, and a "Y" in position 3 or 4 counts a width wall.
    ''' </summary>
    Public ExteriorWalls As String = "XXXX"
    ''' <summary>
    ''' Keyed by each opening's Index string, so indexes must be unique within the room.
    ''' </summary>
    Public colOpenings As New Collection
    ''' <summary>
    ''' Child rooms whose Parent is this room's Name, keyed by Name; their totals are added into
    ''' this room's totals in Calculate.
    ''' </summary>
    Public colOffsets As New Collection 'Array of Custom Areas
    Public colFixtures As New Collection 'Array of fixtures
    ''' <summary>
    ''' Keyed "T" followed by the task's Index; the task's dirty flags feed this room's IsDirty.
    ''' </summary>
    Public colTasks As New Collection
    Public ReportPageNumber As Integer = 0
    Public NodeTag As String = ""
    Public ShowMeasurementsInReport As Boolean = True

    Sub New()
        ' Marks a new room as loaded in the base class at construction.
        MyBase.IsLoaded = True
    End Sub

    ''' <summary>
    ''' Reports dirty when the room itself or any of its tasks is dirty, so a task edit alone is
    ''' enough to make Save write.
    ''' </summary>
    Public Overrides Property IsDirty() As Boolean
        Get
            For Each ts As clsTask In colTasks
                If ts.IsDirty Then
                    Return True
                End If
            Next

            Return MyBase.IsDirty
        End Get
        Protected Set(ByVal value As Boolean)
            ' Only the room's own flag is set; task flags are untouched, so the getter can still
            ' return True after IsDirty = False while a task is dirty.
            MyBase.IsDirty = value

            ' The main form's save indicators track the flag, and any failure to reach them is
            ' swallowed so a room can change state without that form.
            Try
                fMain.SaveCompleteToolStripMenuItem.Visible = Not value
                fMain.SaveWarningToolStripMenuItem.Visible = value
            Catch
            End Try

        End Set
    End Property

    Public Sub MarkAsDirty()
        ' Goes through the property setter so the save indicators on the main form update as well.
        Me.IsDirty = True
    End Sub


    ''' <summary>
    ''' Any exception not caught by an inner block lands in the outer Catch and ends the run
    ''' silently, leaving later totals, Quantifier and task quantities as they were before.
    ''' </summary>
    Public Sub Calculate()
        Try
            ' Blank required dimensions become "0", so an empty room yields zero areas instead of
            ' failing conversion.
            If Trim(eLength).Length = 0 Then eLength = "0"
            If Trim(eWidth).Length = 0 Then eWidth = "0"
            If Trim(eHeight).Length = 0 Then eHeight = "0"
            ' Strings with a comma go through ToDecimal; others convert implicitly to Single, and
            ' a non-numeric value there throws to the outer Catch.
            If eLength.Contains(",") Then
                'Decimal (,) format
                decLength = ToDecimal(eLength)
            Else
                decLength = eLength
            End If
            If eWidth.Contains(",") Then
                'Decimal (,) format
                decWidth = ToDecimal(eWidth)
            Else
                decWidth = eWidth
            End If
            If eHeight.Contains(",") Then
                'Decimal (,) format
                decHeight = ToDecimal(eHeight)
            Else
                decHeight = eHeight
            End If
            ' The optional heights change only when the text has a comma or is numeric; otherwise
            ' the previous dec value (initially 0) is kept.
            If eHeightTallWall.Contains(",") Then
                decHeightTallWall = ToDecimal(eHeightTallWall)
            ElseIf IsNumeric(eHeightTallWall) Then
                decHeightTallWall = eHeightTallWall
            End If
            If eHeightToPeak.Contains(",") Then
                decHeightToPeak = ToDecimal(eHeightToPeak)
            ElseIf IsNumeric(eHeightToPeak) Then
                decHeightToPeak = eHeightToPeak
            End If
            If eShortWallToPeak.Contains(",") Then
                decShortWallToPeak = ToDecimal(eShortWallToPeak)
            ElseIf IsNumeric(eShortWallToPeak) Then
                decShortWallToPeak = eShortWallToPeak
            End If

            impHeight = ToImperial(decHeight)
            impLength = ToImperial(decLength)
            impWidth = ToImperial(decWidth)
            impHeightTallWall = ToImperial(decHeightTallWall)
            impHeightToPeak = ToImperial(decHeightToPeak)
            impShortWallToPeak = ToImperial(decShortWallToPeak)

            ' The flat box is computed first for every ceiling type. Example: 12 x 10 x 8 gives W
            ' = 192 + 160 = 352, PF = 44, C = F = 120, WC = 472, SY = 13.33, V = 960.
            W = (decLength * decHeight * 2) + (decWidth * decHeight * 2)  'wall area
            PF = (2 * decLength) + (2 * decWidth)  'Perimeter Feet
            PC = PF
            ' Opening counters are reset here because the opening and offset loops below add to
            ' them on each run.
            ND = 0
            NW = 0
            LFDT = 0
            LFWW = 0
            LFWT = 0
            SFW = 0
            C = decLength * decWidth  'ceiling area
            WC = W + C  'wall and ceiling area
            F = C  'floor area
            SY = F / 9  'Square Yards
            V = decLength * decWidth * decHeight

            'for vaulted ceilings
            Try
                Dim l As Single
                Dim ltwmp As Single  'linear feet Tall Wall Minutus Peak
                Dim twa As Single  'tall wall area
                Dim lswh As Single  'linear short wall height
                Dim lclwh As Single
                Dim rwa As Single  'rectangle area of the tall wall

                Select Case CeilingType
                    Case eCeilingType.Flat 'flat surfaces only
                        'nothing to do
                    Case eCeilingType.Peaked  'vaulted
                        l = 0
                        ltwmp = 0
                        lclwh = 0

                        ' lclwh is the absolute difference between decLength and
                        ' decShortWallToPeak. Example: with length 12 and 4 to the peak, lclwh =
                        ' 8.
                        If decLength > decShortWallToPeak Then lclwh = decLength - decShortWallToPeak Else lclwh = decShortWallToPeak - decLength

                        ' Each slope length is a hypotenuse. Example: length 12, width 10, height
                        ' 9, tall wall 12, peak 13, 4 to peak gives l = sqrt(16 + 1) = 4.12 and
                        ' ltwmp = sqrt(64 + 16) = 8.94, so C = 130.6 and PC = 46.1.
                        l = Math.Sqrt((decShortWallToPeak * decShortWallToPeak) + ((decHeightToPeak - decHeightTallWall) * (decHeightToPeak - decHeightTallWall)))
                        ltwmp = Math.Sqrt((lclwh * lclwh) + ((decHeightToPeak - decHeight) * (decHeightToPeak - decHeight)))
                        C = (l + ltwmp) * decWidth  'Ceiling Area
                        PC = (2 * (l + ltwmp + decWidth))  'Perimeter Ceiling
                        ' twa and lswh are the two gable triangles on each long wall. In the same
                        ' example they are 4 * 1 / 2 = 2 and 8 * 4 / 2 = 16.
                        twa = (decShortWallToPeak * (decHeightToPeak - decHeightTallWall)) / 2  'area of triangle in small end of tall wall

                        lswh = (lclwh * (decHeightToPeak - decHeight)) / 2  'area of triangle small end of short wall

                        rwa = 0
                        ' rwa is added only when decHeightToPeak exceeds decHeight. In the
                        ' example, (12 - 9) * 4 = 12.
                        If decHeightToPeak > decHeight Then rwa = (decHeightTallWall - decHeight) * decShortWallToPeak  'area of rectangle if tall wall is higher than other walls


                        ' The two end walls are counted at decHeight and decHeightTallWall, the
                        ' long walls at decHeight, then both gable profiles are added. Example: 90
                        ' + 120 + 216 + 60 = 486, and SFLW = 108 + 60 = 168.
                        W = (decHeight * decWidth) + (decHeightTallWall * decWidth) + (decHeight * decLength) * 2  'the tall wall, the other short wall and both long walls.
                        W = W + (twa + lswh + rwa) * 2
                        SFLW = (decLength * decHeight) + (twa + lswh + rwa) * 2

                        WC = W + C

                        ' This is the end-wall profile area divided by the length: (12.5 * 4 + 11 *
                        ' 8) / 12 = 11.5, so V = 12 * 10 * 11.5
                        ' = 1380. With decLength = 0, Single division gives infinity or NaN rather
                        ' than an exception, so the Catch does not stop it.
                        l = ((decHeightTallWall + decHeightToPeak) / 2) * decShortWallToPeak  'end area from the tall wall to the peak
                        l = (l + ((decHeightToPeak + decHeight) / 2) * (decLength - decShortWallToPeak)) / decLength  'the wall is now flat

                        V = decLength * decWidth * l  'area to volume

                    ' One plane from the low side to the tall wall. Example: length 12, width 10,
                    ' height 8, tall wall 13 gives l = sqrt(144 + 25) = 13, C = 130, PC = 46.
                    Case eCeilingType.Sloped 'sloped knees
                        l = 0

                        l = Math.Sqrt((decLength * decLength) + ((decHeightTallWall - decHeight) * (decHeightTallWall - decHeight)))  'find width model
                        C = l * decWidth  'Ceiling Area
                        PC = (2 * (l + decWidth))  'Perimeter Ceiling

                        ' Example continued: 80 + 130 + 192 = 402, twa = 12 * 5 / 2 = 30, so W =
                        ' 462 and SFLW = 96 + 60 = 156.
                        W = (decHeight * decWidth) + (decHeightTallWall * decWidth) + (decHeight * decLength) * 2  'the tall wall, the other short wall and both long walls.
                        twa = decLength * (decHeightTallWall - decHeight) / 2    ' triangle in the small end of tall wall
                        W = W + (twa * 2)  'pyramid plus two knee walls
                        SFLW = (decLength * decHeight) + (twa * 2)

                        WC = W + C

                        ' The average height times the floor gives the volume. Example: (8 + 13) /
                        ' 2 = 10.5, so V = 12 * 10 * 10.5 = 1260.
                        l = (decHeight + decHeightTallWall) / 2  'flatten the tall wall to short wall and other walls

                        V = decLength * decWidth * l  'area to volume
                End Select
            Catch ex As Exception
                'lines might be not real/numeric
            End Try
            'if the room has no openings - then default to the room measurements
            If CeilingType = eCeilingType.Flat Then 'should width pyramid
                If decLength >= decWidth Then
                    LFLW = decLength
                    LFSW = decWidth
                    SFLW = decLength * decHeight
                    SFSW = decWidth * decHeight
                Else  'we are larger
                    LFSW = decLength
                    LFLW = decWidth
                    SFSW = decLength * decHeight
                    SFLW = decWidth * decHeight
                End If
            End If

            Try
                For Each o As clsOpening In colOpenings
                    ' Meets picks which perimeter loses the opening width: 1 takes it from PC, 2
                    ' from PF, 3 from both. Cases 1 to 3 also remove the opening area from W and
                    ' WC; 0 and any other value change no totals.
                    Select Case o.Meets
                        Case 0
                            'related to a custom area - do nothing
                        Case 1
                            PC -= o.decWidth
                            W -= o.SF
                            WC -= o.SF
                        Case 2
                            PF -= o.decWidth
                            W -= o.SF
                            WC -= o.SF
                        Case 3
                            PC -= o.decWidth
                            PF -= o.decWidth
                            W -= o.SF
                            WC -= o.SF
                    End Select
                    ' Counting by Type happens whatever Meets is. Example: a 3 x 7 door adds 17 to
                    ' LFDT; a 4 x 3 window adds 4 to LFWW, 14 to LFWT and 12 to SFW.
                    Select Case o.Type
                        Case "Door"
                            ND += 1
                            LFDT += (2 * o.decHeight) + o.decWidth
                        Case "Window"
                            NW += 1
                            LFWW += o.decWidth
                            LFWT += (2 * o.decHeight) + (2 * o.decWidth)
                            SFW += o.decHeight * o.decWidth
                    End Select
                Next
            Catch
            End Try

            'Calculate Fixtures
            For Each f As clsFixture In colFixtures
                ' Each fixture is recalculated first so its WallPrint and FootPrint match its
                ' current dimensions; SY is refreshed from the reduced floor each pass.
                f.Calculate()
                W -= f.WallPrint
                WC -= f.WallPrint
                ' The loop variable f matches the field F because VB names ignore case, so the
                ' floor field has to be written as Me.F here.
                Me.F -= f.FootPrint
                SY = Me.F / 9
            Next

            'Calculate Offsets
            For Each r As clsRoom In colOffsets
                ' Each offset is recalculated, which also runs its own offsets, before its totals
                ' are added into this room.
                r.Calculate()
                W += r.W
                C += r.C
                WC += r.WC
                F += r.F
                SY += r.SY
                PF += r.PF
                PC += r.PC
                V += r.V
                ' decHeight is lowered to the smallest offset height, and LFCM and the exterior
                ' wall figures below use that lowered value.
                If r.decHeight < decHeight Then 'if the room has a lower height (in case of a partial wall or something) then mark that new height
                    decHeight = r.decHeight
                End If
                For Each o As clsOpening In r.colOpenings
                    Dim extra As Boolean = False
                    ' An offset opening that opens to this room is not counted again as a door or
                    ' window, and its area is added back to W and WC. Its trim is still counted.
                    If o.OpensTo = Name Then
                        extra = True
                    End If
                    Select Case o.Type
                        Case "Door"
                            If Not extra Then ND += 1
                            LFDT += (2 * o.decHeight) + o.decWidth
                        Case "Window"
                            If Not extra Then NW += 1
                            LFWW += o.decWidth
                            LFWT += (2 * o.decHeight) + (2 * o.decWidth)
                            If Not extra Then SFW += o.decHeight * o.decWidth
                    End Select
                    If extra Then
                        W += (o.decHeight * o.decWidth)
                        WC += (o.decHeight * o.decWidth)
                    End If
                Next
            Next

            ' Top-level rooms take four times the height plus twice each offset's height; offset
            ' rooms take twice their height. Example: a top-level 8-ft room with one 7-ft offset
            ' gives 32 + 14 = 46.
            LFCM = 0
            If Parent.Length > 0 Then
                LFCM = decHeight * 2 'if the room is cascading count only the bottom otherwise - count all of them
            Else
                LFCM = decHeight * 4  'in case of pyramid everything is AT the top.
                For Each os As clsRoom In colOffsets
                    LFCM += os.decHeight * 2  'if the parent room is bigger they will get messed up inside the room
                Next
            End If
            'Calculate SPOC here
            If myPreferences.SPOCPerLinearFoot > 0 Then
                ' CInt rounds to the nearest integer, with halves going to the even number.
                ' Example: PF 44 at 0.5 per foot gives 22.
                SPOC = CInt(PF * myPreferences.SPOCPerLinearFoot)
            Else
                SPOC = 0
            End If


            EW = 0
            EWL = 0
            Dim iSchar As Integer = 0
            Dim iFchar As Integer = 0
            Try
                ' Mid returns an empty string past the end of the text, so a short ExteriorWalls
                ' string simply counts the missing positions as not exterior.
                If Mid(ExteriorWalls, 1, 1) = "Y" Then
                    EW += decLength * decHeight
                    EWL += decLength
                End If
                If Mid(ExteriorWalls, 2, 1) = "Y" Then
                    EW += decLength * decHeight
                    EWL += decLength
                End If
                If Mid(ExteriorWalls, 3, 1) = "Y" Then
                    EW += decWidth * decHeight
                    EWL += decWidth
                End If
                If Mid(ExteriorWalls, 4, 1) = "Y" Then
                    EW += decWidth * decHeight
                    EWL += decWidth
                End If
                ' Offsets were already calculated above, so their EW and EWL are current when they
                ' are summed here.
                For Each ros As clsRoom In colOffsets
                    EW += ros.EW
                    EWL += ros.EWL
                Next

            Catch
            End Try

            ' Clearing first is needed because Collection.Add throws on a key that is already
            ' present, which would end the run in the outer Catch.
            Quantifier.Clear()
            Quantifier.Add(W, "W")
            Quantifier.Add(C, "C")
            Quantifier.Add(WC, "WC")
            Quantifier.Add(F, "F")
            Quantifier.Add(SY, "SY")
            Quantifier.Add(V, "V")
            Quantifier.Add(PF, "PF")
            Quantifier.Add(PC, "PC")
            Quantifier.Add(ND, "ND")
            Quantifier.Add(NW, "NW")
            Quantifier.Add(SFW, "SFW")
            Quantifier.Add(LFLW, "LFLW")
            Quantifier.Add(LFSW, "LFSW")
            Quantifier.Add(SFLW, "SFLW")
            Quantifier.Add(SFSW, "SFSW")
            Quantifier.Add(LFDT, "LFDT")
            Quantifier.Add(LFWW, "LFWW")
            Quantifier.Add(LFWT, "LFWT")
            Quantifier.Add(LFCM, "LFCM")
            Quantifier.Add(SPOC, "SPOC")
            Quantifier.Add(EW, "EW")
            Quantifier.Add(EWL, "EWL")

            ' Building totals are copied in as they stand when this room is calculated, so they
            ' reflect whatever myBuilding held at that moment.
            Quantifier.Add(myBuilding.WA, "WA")
            Quantifier.Add(myBuilding.FA, "FA")
            Quantifier.Add(myBuilding.CA, "CA")

            Quantifier.Add(myBuilding.PFA, "PFA")
            Quantifier.Add(myBuilding.PCA, "PCA")
            Quantifier.Add(myBuilding.WCA, "WCA")

            Dim tmpFormula As String

            For Each ts As clsTask In colTasks
                ' Each task's formula is rebuilt from its stored Quantifier every run, so ts.Qty
                ' is always recomputed from the current measurements.
                tmpFormula = ts.Quantifier
                tmpFormula = ReplaceRandomNumber(tmpFormula, ts)

                Dim replaceMore As Boolean
                Do
                    ' ReplaceQCode is called again for as long as it returns True, before the
                    ' formula text is evaluated.
                    replaceMore = ReplaceQCode(Me, tmpFormula, ts.Qty, ts.Quantifier)
                Loop While replaceMore

                ts.Qty = CalculateQty(tmpFormula, Me, False)
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the number after the second "|" in each opening Index, which AddOpening builds as
    ''' Name|OpensTo|n. An index with fewer parts throws, and the highest value found so far is
    ''' returned; assignments are ignored.
    ''' </summary>
    Property HighestOpeningIndex() As Integer
        Get
            Dim result As Integer = 0

            Try
                For Each ro As clsOpening In colOpenings
                    Dim tmpSplit() As String
                    tmpSplit = Split(ro.Index, "|")
                    If CInt(tmpSplit(2)) > result Then
                        result = tmpSplit(2)
                    End If
                Next
            Catch

            End Try

            Return result
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Property HighestOffsetIndex() As String
        Get
            ' Starts at the string "0"; comparing it with the Integer Index converts the text to a
            ' number, so the maximum is numeric. The result is returned as text, and assignments
            ' are ignored.
            Dim result As String = 0
            For Each ro As clsRoom In colOffsets
                If ro.Index > result Then
                    result = ro.Index
                End If
            Next

            Return result
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Stops at the first task whose Qty is zero or negative, or whose four cost fields are all
    ''' zero or less. Returns False when there are no tasks.
    ''' </summary>
    Public Function TaskWarning() As Boolean
        Dim result As Boolean = False
        For Each ts As clsTask In colTasks
            If ts.Qty <= 0 Then
                result = True
                Exit For
            ElseIf ts.UserLaborCostPer <= 0 And ts.LaborCostPer <= 0 And ts.MaterialCostPer <= 0 And ts.UserMaterialCostPer <= 0 Then
                result = True
                Exit For
            End If
        Next

        Return result
    End Function

    Public Function MaterialCostBeforeTaxAndProfit() As Double
        Dim result As Double = 0
        For Each ts As clsTask In colTasks
            result += ts.MatACV
        Next

        Return result
    End Function

    Public Function LaborCostBeforeTaxAndProfit() As Double
        Dim result As Double = 0
        For Each ts As clsTask In colTasks
            result += ts.LabACV
        Next

        Return result
    End Function

    Public Function TotalCostBeforeTaxAndProfit() As Double
        Dim result As Double = MaterialCostBeforeTaxAndProfit() + LaborCostBeforeTaxAndProfit()

        Return result
    End Function

    ''' <summary>
    ''' Per task, tax is added to the whole ACV when SalesTaxApplyBoth is set and to material only
    ''' otherwise. Example: MatACV 100, LabACV 50, 8% tax gives 162 or 158.
    ''' </summary>
    Public Function TotalCostAfterTaxAndProfit() As Double
        Dim result As Double = 0

        For Each ts As clsTask In colTasks
            If ts.ApplyTax And myProject.SalesTaxRate > 0 Then
                If myProject.SalesTaxApplyBoth Then
                    result += ts.TotACV + ts.TotACV * myProject.SalesTaxRate / 100
                Else
                    result = result + ts.LabACV + (ts.MatACV + ts.MatACV * myProject.SalesTaxRate / 100)
                End If

            Else
                result += ts.TotACV

            End If

            ' Overhead and profit use the RCV values as their base, or the ACV values when
            ' DepreciateOverheadProfit is set. With SalesTaxPlus, material is taxed first, and
            ' labor too when SalesTaxApplyBoth is set.
            If ts.ApplyOP Then 'ApplyOverheadProfit()
                Dim marterialProfilApplicableBase As Single = ts.MatRCV
                Dim laborProfilApplicableBase As Single = ts.LabRCV
                If myPreferences.DepreciateOverheadProfit Then
                    marterialProfilApplicableBase = ts.MatACV
                    laborProfilApplicableBase = ts.LabACV
                End If
                If ts.ApplyTax And myProject.SalesTaxRate > 0 And myProject.SalesTaxPlus Then
                    marterialProfilApplicableBase += marterialProfilApplicableBase * myProject.SalesTaxRate / 100
                    If myProject.SalesTaxApplyBoth Then
                        laborProfilApplicableBase += laborProfilApplicableBase * myProject.SalesTaxRate / 100
                    End If
                End If
                ' tmpO stays 0 when there is no overhead, so cumulative profit then equals plain
                ' profit. Example: base 150 at 10% overhead adds 15, and 10% profit adds 15, or
                ' 16.5 when cumulative.
                Dim tmpO As Single = 0
                If myProject.Overhead > 0 Then
                    Dim tmpOverhead As Single = (marterialProfilApplicableBase + laborProfilApplicableBase) * myProject.Overhead / 100
                    tmpO = tmpOverhead
                    result += tmpOverhead
                End If

                If myProject.Profit > 0 Then
                    Dim tmpProfit As Single = (marterialProfilApplicableBase + laborProfilApplicableBase) * myProject.Profit / 100
                    If myProject.Cumulative Then
                        tmpProfit = (marterialProfilApplicableBase + laborProfilApplicableBase + tmpO) * myProject.Profit / 100
                    End If
                    result += tmpProfit
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Does nothing for a blank Name. When the connection cannot be opened it shows a message and
    ''' returns with every field unchanged and the dirty flag not reset.
    ''' </summary>
    Public Sub Load(ByVal ProjectName As String, ByVal BuildingName As String)
        If Trim(Name).Length = 0 Then Exit Sub
        Dim strSQL As String = ""
        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try


            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader

            Try
                ' OleDb binds ? placeholders by position, so the parameters must be added in the
                ' order the placeholders appear; their names are not used for matching.
                strSQL = "SELECT * FROM Rooms WHERE ProjectName=? AND Building=? AND RoomName=?"
                cm = New OleDbCommand(strSQL, cn)
                cm.Parameters.AddWithValue("@ProjectName", ProjectName)
                cm.Parameters.AddWithValue("@Building", BuildingName)
                cm.Parameters.AddWithValue("@RoomName", Name)
                dr = cm.ExecuteReader(CommandBehavior.Default)
                ' If more than one row matches, the last row's values win.
                While dr.Read
                    eLength = dr.Item("eLength")
                    eWidth = dr.Item("eWidth")
                    eHeight = dr.Item("eHeight")
                    ' These columns share one Try, so a missing or null column skips the ones
                    ' after it in this block.
                    Try
                        CeilingType = dr.Item("CeilingType")
                        eHeightTallWall = dr.Item("eHeightTallWall")
                        eHeightToPeak = dr.Item("eHeightToPeak")
                        eShortWallToPeak = dr.Item("eShortWallToPeak")
                    Catch
                    End Try
                    If Not IsDBNull(dr.Item("ExteriorWalls")) Then ExteriorWalls = dr.Item("ExteriorWalls")
                    ' This Calculate runs before the openings, fixtures and offsets are reloaded
                    ' and before Parent is read, so its totals are provisional; the final
                    ' Calculate or the caller's recalculation replaces them.
                    Calculate()
                    Parent = dr.Item("Parent")
                    Index = dr.Item("Sequence")
                    If Not IsDBNull(dr.Item("ShowMeasurements")) Then
                        If dr.Item("ShowMeasurements") = 0 Then
                            ShowMeasurementsInReport = False
                        End If
                    End If
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception

            End Try

            'Load Openings here
            Try
                ' By AddOpening's parameter order, the Type column is passed as Meets and the
                ' category, defaulting to "Missing Wall", becomes the opening's Type.
                colOpenings.Clear()
                strSQL = "SELECT * FROM Openings WHERE ProjectName=? AND Building=? AND RoomName=?"
                cm = New OleDbCommand(strSQL, cn)
                cm.Parameters.AddWithValue("@ProjectName", ProjectName)
                cm.Parameters.AddWithValue("@Building", BuildingName)
                cm.Parameters.AddWithValue("@RoomName", Name)
                dr = cm.ExecuteReader(CommandBehavior.Default)
                While dr.Read
                    Dim cat As String = ""
                    If Not IsDBNull(dr.Item("Category")) Then cat = dr.Item("Category")
                    If cat.Length = 0 Then cat = "Missing Wall"
                    AddOpening(dr.Item("OpeningIndex"), dr.Item("Width"), dr.Item("Height"), dr.Item("Type"), dr.Item("OpensTo"), cat)
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception

            End Try

            'Load Fixtures here
            Try
                colFixtures.Clear()
                strSQL = "SELECT * FROM Fixtures WHERE ProjectName=? AND Building=? AND RoomName=? ORDER BY Sequence"
                cm = New OleDbCommand(strSQL, cn)
                cm.Parameters.AddWithValue("@ProjectName", ProjectName)
                cm.Parameters.AddWithValue("@Building", BuildingName)
                cm.Parameters.AddWithValue("@RoomName", Name)
                dr = cm.ExecuteReader(CommandBehavior.Default)
                While dr.Read
                    Try
                        ' AddFixture only builds the fixture; it is added here keyed by name, and
                        ' a failing row, such as a duplicate name, is skipped without stopping the
                        ' rest.
                        colFixtures.Add(AddFixture(dr.Item("FixtureName"), dr.Item("Depth"), dr.Item("Height"), dr.Item("Length"), dr.Item("Walls")), dr.Item("FixtureName"))
                    Catch
                    End Try
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception

            End Try

            'Load Offsets here
            Try
                colOffsets.Clear()
            Catch ex As Exception
            End Try
            Try
                strSQL = "SELECT [Sequence],RoomName FROM Rooms WHERE ProjectName=? AND Building=? AND Parent=? ORDER BY Sequence"
                cm = New OleDbCommand(strSQL, cn)
                cm.Parameters.AddWithValue("@ProjectName", ProjectName)
                cm.Parameters.AddWithValue("@Building", BuildingName)
                cm.Parameters.AddWithValue("@Parent", Name)
                dr = cm.ExecuteReader(CommandBehavior.Default)
                While dr.Read
                    ' Each child row becomes a full room through a recursive Load on its own
                    ' connection, then is recalculated. A duplicate RoomName throws on Add, and
                    ' the Catch ends the remaining offsets.
                    Dim cr As New clsRoom
                    cr.Index = dr.Item("Sequence")
                    cr.Name = dr.Item("RoomName")
                    cr.Parent = Name
                    cr.Load(ProjectName, BuildingName)
                    cr.Calculate()
                    colOffsets.Add(cr, cr.Name)
                End While
                dr.Close()
                dr = Nothing

            Catch ex As Exception

            End Try

            'Load Tasks here
            If Parent.Length = 0 Then
                ' Task Index is a zero-based counter in TaskID order, not the stored TaskID, and
                ' it also forms the collection key.
                Dim increment As Integer = 0
                Try
                    strSQL = "SELECT * FROM Tasks WHERE ProjectName=? AND Building=? AND RoomName=? ORDER BY TaskID"
                    cm = New OleDbCommand(strSQL, cn)
                    cm.Parameters.AddWithValue("@ProjectName", ProjectName)
                    cm.Parameters.AddWithValue("@Building", BuildingName)
                    cm.Parameters.AddWithValue("@RoomName", Name)
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    While dr.Read
                        Dim ts As New clsTask(True)
                        ' The building name is stored on each task with every single quote
                        ' doubled.
                        ts.Building = Replace(BuildingName, "'", "''")
                        ts.Section = dr.Item("Section")

                        ts.Code = dr.Item("Code")
                        ts.Process = dr.Item("Process")
                        ts.Definition = dr.Item("Definition")
                        ts.Quantifier = dr.Item("Quantifier")
                        If Not IsDBNull(dr.Item("RandomNumberCalc")) Then ts.RandomNumberCalc = dr.Item("RandomNumberCalc")

                        ts.Qty = dr.Item("Qty")
                        ts.Measure = dr.Item("Measure")
                        ' Null cost columns become 0, and TaskWarning then flags the task when all
                        ' four are zero.
                        If Not IsDBNull(dr.Item("MaterialCostPer")) Then
                            ts.MaterialCostPer = dr.Item("MaterialCostPer")
                        Else
                            ts.MaterialCostPer = 0
                        End If
                        If Not IsDBNull(dr.Item("LaborCostPer")) Then
                            ts.LaborCostPer = dr.Item("LaborCostPer")
                        Else
                            ts.LaborCostPer = 0
                        End If

                        If Not IsDBNull(dr.Item("UserMaterialCostPer")) Then
                            ts.UserMaterialCostPer = dr.Item("UserMaterialCostPer")
                        Else
                            ts.UserMaterialCostPer = 0
                        End If
                        If Not IsDBNull(dr.Item("UserLaborCostPer")) Then
                            ts.UserLaborCostPer = dr.Item("UserLaborCostPer")
                        Else
                            ts.UserLaborCostPer = 0
                        End If
                        ts.Index = increment
                        If Not IsDBNull(dr.Item("Notes")) Then ts.Notes = dr.Item("Notes") Else ts.Notes = ""
                        If Not IsDBNull(dr.Item("NotesInternal")) Then
                            If dr.Item("NotesInternal") = 0 Then
                                ts.NotesInternal = False
                            Else
                                ts.NotesInternal = True
                            End If
                        Else
                            ts.NotesInternal = False
                        End If
                        ' Dep is left at the task's own default when the column is null.
                        If Not IsDBNull(dr.Item("DepPercentage")) Then ts.Dep = dr.Item("DepPercentage")
                        If Not IsDBNull(dr.Item("ApplyTax")) Then
                            If dr.Item("ApplyTax") = 0 Then
                                ts.ApplyTax = False
                            Else
                                ts.ApplyTax = True
                            End If
                        Else
                            ' A null ApplyTax defaults to True, except for code MISC (any letter
                            ' case), which gets no tax and ignores the ZIP code adjustment.
                            If UCase(ts.Code) = "MISC" Then
                                ts.ApplyTax = False
                                ts.IgnoreZIPCodeAdjustment = True
                            Else
                                ts.ApplyTax = True
                            End If

                        End If
                        If Not IsDBNull(dr.Item("ApplyOP")) Then
                            If dr.Item("ApplyOP") = 0 Then
                                ts.ApplyOP = False
                            Else
                                ts.ApplyOP = True
                            End If
                        Else
                            ts.ApplyOP = True
                        End If
                        ' A null StatsShare means True; otherwise the stored value is inverted.
                        If IsDBNull(dr.Item("StatsShare")) Then
                            ts.StatsShare = True
                        Else
                            ts.StatsShare = Not dr.Item("StatsShare")
                        End If

                        ts.IsLoaded = True
                        colTasks.Add(ts, "T" & ts.Index)

                        increment += 1
                    End While
                    dr.Close()
                    dr = Nothing
                Catch ex As Exception

                End Try

                ' Recalculates once everything is loaded, so task quantities and totals reflect
                ' the loaded openings, fixtures and offsets. Offset rooms skip this and are
                ' recalculated by the parent's loop.
                Calculate()
            End If
        End Using

        ' Reached only when the connection opened, so a freshly loaded room starts clean.
        IsDirty = False
    End Sub

    Public Sub DeleteOffset(ByVal OffsetName As String)
        ' Deletes the offset's rows using the current project and building names; it does not
        ' remove the room from colOffsets.
        DeleteRoom(myProject.ProjectName, myBuilding.Name, OffsetName, True)
    End Sub

    Public Sub Save(ByVal BuildingName As String, ByVal IncludeTasks As Boolean)
        ' IsDirty includes dirty tasks, so a change to any task is enough to save the whole room.
        If Not IsDirty Then Exit Sub 'do not save if nothing has changed
        InsertRoom(myProject.ProjectName, BuildingName, Index, Name, Me)
        ' Openings, offsets and fixtures are each deleted and then rewritten from the collections,
        ' so anything removed from a collection disappears from the database.
        DeleteOpenings(myProject.ProjectName, BuildingName, Name)
        If colOpenings.Count > 0 Then
            Try
                For Each o As clsOpening In colOpenings
                    SaveOpening(myProject.ProjectName, BuildingName, Name, o.Index, o.eWidth, o.eHeight, o.Meets, o.OpensTo, o.Type)
                Next
            Catch ex As Exception

            End Try
        End If
        DeleteAllOffsets(myProject.ProjectName, BuildingName, Name)
        If colOffsets.Count > 0 Then
            Try
                For Each r As clsRoom In colOffsets
                    ' Forced dirty so the offset's own Save does not exit early; offsets are saved
                    ' without tasks.
                    r.IsDirty = True
                    r.Save(BuildingName, False)
                Next
            Catch ex As Exception

            End Try
        End If
        DeleteAllFixtures(myProject.ProjectName, BuildingName, Name)
        For Each f As clsFixture In colFixtures
            SaveFixture(myProject.ProjectName, BuildingName, Name, f.Name, f.eLength, f.eDepth, f.eHeight, f.Walls)
        Next
        ' Tasks are written only for top-level rooms when asked. The stats and unused-task updates
        ' run first, then each task is saved, then DeleteLogicalDeletes runs.
        If Parent.Length = 0 And IncludeTasks = True Then
            DeleteCodeStats(myProject.ProjectName, Name)
            UpdateTasksToUnused(myProject.ProjectName, BuildingName, Name)
            Try
                If colTasks.Count > 0 Then
                    For Each ts As clsTask In colTasks
                        SaveTask(myProject.ProjectName, BuildingName, Name, ts.Index, ts.Section, ts.Code, ts.Process, ts.Definition, ts.Quantifier, ts.RandomNumberCalc, ts.Qty, ts.Measure, ts.MaterialCostPer, ts.LaborCostPer, _
                                 ts.UserMaterialCostPer, ts.UserLaborCostPer, ts.Dep, ts.Notes, ts.NotesInternal, ts.ApplyTax, ts.ApplyOP, ts.StatsShare)
                    Next
                End If
            Catch ex As Exception

            End Try
            DeleteLogicalDeletes(myProject.ProjectName, BuildingName, Name)
        End If

    End Sub

    ''' <summary>
    ''' An empty Index generates Name|OpensTo|next number, for example "Kitchen|Hall|3" when the
    ''' highest is 2; the number counts across every opening in the room, whatever it opens to. The
    ''' room's totals change only on the next Calculate.
    ''' </summary>
    Public Function AddOpening(ByVal Index As String, ByVal Width As String, ByVal Height As String, ByVal Meets As Integer, ByVal OpensTo As String, ByVal Type As String) As String
        Dim o As New clsOpening
        If Index.Length = 0 Then
            o.Index = Name & "|" & OpensTo & "|" & HighestOpeningIndex + 1
        Else
            o.Index = Index
        End If
        Try
            o.eWidth = Width
            o.eHeight = Height
            o.Meets = Meets
            o.OpensTo = OpensTo
            o.Type = Type

            o.Calculate()
            ' A duplicate Index or a failing conversion is swallowed, so the opening is not added,
            ' yet its Index is still returned.
            colOpenings.Add(o, o.Index)
        Catch
        End Try

        Return o.Index
    End Function

    ''' <summary>
    ''' Returns the fixture even if an assignment or its Calculate fails part-way; the caller
    ''' decides whether to add it to colFixtures.
    ''' </summary>
    Public Function AddFixture(ByVal FixtureName As String, ByVal Depth As String, ByVal Height As String, ByVal Length As String, ByVal Walls As Integer) As clsFixture
        Dim f As New clsFixture
        Try
            f.Name = FixtureName
            f.eDepth = Depth
            f.eHeight = Height
            f.eLength = Length
            f.Walls = Walls
            f.Calculate()

        Catch

        End Try
        Return f
    End Function

    Public Sub DeleteOpening(ByVal Key As String)
        Try
            ' A missing key is ignored, and totals update only on the next Calculate.
            colOpenings.Remove(Key)
        Catch ex As Exception

        End Try
    End Sub

End Class
