''' <summary>
''' The user's preferences (global myPreferences), filled by LoadPreferences from the Preferences
''' table and saved row by row through SavePreference. The comment after each field is its row ID.
''' A field whose row is missing or null keeps the default given here.
''' </summary>
Public Class clsPreferences
    'GENERAL
    Public NewProjectBuildingName As String = "" 'G1
    Public CopyRoomIncludeOpenings As Boolean = False 'G3
    Public CopyRoomIncludeTasks As Boolean = False 'G4
    Public NewProjectOfferCopy As Boolean = False 'G5
    ''' <summary>
    ''' Feet,inches.
    ''' </summary>
    Public RoomHeightDefault As String = "8,0" 'G6
    Public ApplyRoomHeightToOffsets As Boolean = False 'G7
    ''' <summary>
    ''' " None", with its leading space, stands for no text block.
    ''' </summary>
    Public NewProjectCompanyInfo As String = " None" 'G8
    Public SPOCPerLinearFoot As Integer = 0 'G9
    Public DefaultPropertyType As Integer = 0 'G10
    Public NewProjectOpeningStatement As String = " None" 'G11
    Public NewProjectBillTo As String = " None" 'G12
    Public ConvertEstimateNameToCustomerName As Boolean = False 'G15
    Public CopyRoomShowOption As Boolean = False 'G16
    Public SearchShowDuplicates As Boolean = False 'G17
    Public DefaultQKCategory As Integer = 0 'G18
    Public ItemsInPalette As Object 'G19
    ''' <summary>
    ''' 0 no logon, 1 user name only, 2 user name and password.
    ''' </summary>
    Public iScopeLogon As Integer = 0 'G20
    ''' <summary>
    ''' 0 not asked yet, 1 sharing off, 2 sharing on.
    ''' </summary>
    Public ShareStats As Integer = 0 'S1
    Public UsagePercent As Decimal = 1 'T1 (the dialog takes 1 or more)
    Public RecentDays As Decimal = 1 'T2 (the dialog takes 1 or more)
    Public MaxDisplayCodes As Integer = 0 'F2
    Public StandardDoors As String = "" 'O1
    Public StandardWindows As String = "" 'O2
    Public StandardOpenings As String = "" 'O3
    Public UOMList As String = "" 'U1
    Public EstimateColWidth As String = "" 'ECW
    Public TypeOfLoss As String = "" 'LossType

    'MACROS
    Public DefaultMacroGroup As String = "" 'M1
    Public NumberOfQuickKeyButtons As Integer = 0 'M2
    Public QuickKeyButtonRooms As String = "" 'M3 (PrefDataMemo)

    'EMAIL
    Public EmailSMTPHost As String = "" 'E1
    Public EmailSMTPPort As Decimal = 0 'E2
    Public EmailSSL As Boolean = False 'E3
    Public EmailSMTPUserID As String = "" 'E4
    Public EmailSMTPPassword As String = "" 'E5, stored encrypted
    Public Email1 As String = "" 'E6
    Public Email2 As String = "" 'E7
    Public Email3 As String = "" 'E8
    Public EmailUseWebMail As Boolean = False 'E9
    Public EmailUseiScopeAccount As Boolean = False 'E10

    'FINANCIALS
    Public DefaultOverhead As Decimal = 0 'FIN1
    Public DefaultProfit As Decimal = 0 'FIN2
    Public DefaultCumulative As Boolean = False 'FIN3
    Public DefaultSalesTaxPlus As Boolean = False 'FIN4
    Public DefaultSalesTax As Single = 0 'FIN5
    ''' <summary>
    ''' 0 no depreciation, 1 materials only, 2 materials and labor.
    ''' </summary>
    Public DepreciationModel As Integer = 0 'FIN6
    Public DepreciateOverheadProfit As Boolean = False 'FIN7
    Public DefaultSalesTaxApplyBoth As Boolean = False 'FIN8
    Public DefaultPriceList As String = "" 'FIN9
    Public RandomMaterialsMin As Integer = 0 'FIN10
    Public RandomMaterialsMax As Integer = 0 'FIN11
    Public RandomLaborMin As Integer = 0 'FIN12
    Public RandomLaborMax As Integer = 0 'FIN13
    Public RandomQtyMin As Decimal = 0 'FIN14
    Public RandomQtyMax As Decimal = 0 'FIN15
    Public RandomCostOption As Integer = 0 'FIN16

    'REPORTS
    Public ReportsShowSingleCost As Boolean = False 'R1
    Public ReportsShowSectionSummary As Boolean = False 'R2
    Public ReportsShowCodeSummary As Boolean = False 'R3
    Public ReportsShowLineNumbers As Boolean = False 'R4
    Public ReportsPicturesPerPage As Integer = 0 'R5
    Public ReportsShowRoomDimensions As Boolean = False 'R6
    Public PDFSaveFolder As String = "" 'R7
    Public ReportsShowCosts As Boolean = False 'R8
    Public CustomerNameOptions As String = "" 'R9 (PrefDataMemo)
    ''' <summary>
    ''' Has no row; read by the report only.
    ''' </summary>
    Public ReportsShowHeaderFooterShading As Boolean = False

    'BACKUP
    ''' <summary>
    ''' Below 0 not asked yet, 0 off, 1 on.
    ''' </summary>
    Public CloudBackup As Integer = -1 'B1
    ''' <summary>
    ''' Minutes between automatic saves.
    ''' </summary>
    Public AutoBackup As Integer = 0 'B2

    'PHOTOS
    Public AutoShrinkPicturesKB As Integer = 0 'P1

End Class
