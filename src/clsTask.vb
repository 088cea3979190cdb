''' <summary>
''' One line item of a room: a price list code with its quantity and unit costs. The list costs
''' (MaterialCostPer, LaborCostPer) come from the price list; the user costs start equal to them
''' and differ only when priced by hand.
''' </summary>
Public Class clsTask
    Inherits SaveableObject

    Public Index As Integer = 0
    Public Building As String = ""
    Public Section As String = ""
    Public Code As String = ""
    Public Process As String = ""
    Public Definition As String = ""
    Public Quantifier As String = ""
    Public RandomNumberCalc As String = ""
    Public Qty As Single = 0
    Public Measure As String = ""
    Public MaterialCostPer As Single = 0
    Public LaborCostPer As Single = 0
    Public UserMaterialCostPer As Single = 0
    Public UserLaborCostPer As Single = 0
    ''' <summary>
    ''' Depreciation percentage, 0 to 100.
    ''' </summary>
    Public Dep As Integer = 0
    Public Notes As String = ""
    Public NotesInternal As Boolean = False
    Public ApplyTax As Boolean = True
    Public ApplyOP As Boolean = True
    Public StatsShare As Boolean = True
    Public IgnoreZIPCodeAdjustment As Boolean = False

    Public Sub New()
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' With IsLoading True the task is being filled by a loader, which sets IsLoaded when done.
    ''' </summary>
    Public Sub New(ByVal IsLoading As Boolean)
        IsLoaded = Not IsLoading
    End Sub

    Public Function Copy() As clsTask
        Return DirectCast(Me.MemberwiseClone(), clsTask)
    End Function

    ''' <summary>
    ''' The unit cost used: a user price that differs from the list price was set by hand and is
    ''' taken as it is; otherwise the list price with the estimate's ZIP code adjustment.
    ''' </summary>
    Public ReadOnly Property AdjustedMaterialCostPer As Single
        Get
            If UserMaterialCostPer <> MaterialCostPer Then Return UserMaterialCostPer
            If myProject Is Nothing Then Return MaterialCostPer
            Return ZIPAdjusted(MaterialCostPer, myProject.ZIPMaterialsAdjustment)
        End Get
    End Property

    Public ReadOnly Property AdjustedLaborCostPer As Single
        Get
            If UserLaborCostPer <> LaborCostPer Then Return UserLaborCostPer
            If myProject Is Nothing Then Return LaborCostPer
            Return ZIPAdjusted(LaborCostPer, myProject.ZIPLaborAdjustment)
        End Get
    End Property

    ''' <summary>
    ''' Adjusts by a percentage and rounds to cents, as the price list does: 10.00 at +5 gives
    ''' 10.50.
    ''' </summary>
    Private Function ZIPAdjusted(ByVal Cost As Single, ByVal Adjustment As Integer) As Single
        If IgnoreZIPCodeAdjustment Then Return Cost
        Return CSng(Math.Round(Cost + (Cost * Adjustment / 100), 2))
    End Function

    ''' <summary>
    ''' Replacement cost value: quantity times unit cost.
    ''' </summary>
    Public ReadOnly Property MatRCV As Single
        Get
            Return CSng(Math.Round(Qty * AdjustedMaterialCostPer, 2))
        End Get
    End Property

    Public ReadOnly Property LabRCV As Single
        Get
            Return CSng(Math.Round(Qty * AdjustedLaborCostPer, 2))
        End Get
    End Property

    Public ReadOnly Property TotRCV As Single
        Get
            Return MatRCV + LabRCV
        End Get
    End Property

    ''' <summary>
    ''' Actual cash value: RCV less Dep percent. DepreciationModel 0 depreciates nothing, 1
    ''' materials only, 2 materials and labor.
    ''' </summary>
    Public ReadOnly Property MatACV As Double
        Get
            If myPreferences.DepreciationModel < 1 Then Return MatRCV
            Return Math.Round(MatRCV - (MatRCV * Dep / 100), 2)
        End Get
    End Property

    Public ReadOnly Property LabACV As Double
        Get
            If myPreferences.DepreciationModel < 2 Then Return LabRCV
            Return Math.Round(LabRCV - (LabRCV * Dep / 100), 2)
        End Get
    End Property

    Public ReadOnly Property TotACV As Double
        Get
            Return MatACV + LabACV
        End Get
    End Property

End Class
