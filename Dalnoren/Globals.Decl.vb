Option Compare Text

Imports System.Data

Namespace Dalnoren
''' <summary>
''' The module-level values that the screens share: vehicle, sign-in, link, display and parameter
''' settings, and the XArrayDB tables that the grids fill.
''' </summary>
Partial Public Module Globals

    Public ACColours As New AutocatColours
    Public ACPVer As String
    Public ACPVerREV As String
    Public ADCtr As Integer
    Public AdlLine As Boolean
    Public ADownload As Integer
    Public AllHist() As String = {String.Empty}
    Public AllPrg As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public AllSG As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public AmendPrices As Integer
    Public ApartHist As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public ApartLink As Boolean
    Public APDbase As String
    Public APServer As String
    Public APTickCount As Integer
    Public APVer As String
    Public ArncAr As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public AskVehChange As Boolean
    Public AutoPartHistory As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public BackgroundRunning As Boolean
    Public BackupVRMURL As String
    Public Br As Boolean
    Public BrSolid As Boolean
    Public BrVented As Boolean
    Public CachePrice As Boolean
    Public CartParts As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public CatPartAPH As String
    Public CatPartH As String
    Public CompareLookup As Integer
    Public ConnectMan As Boolean
    Public CPic As String
    Public CtrAdc As Integer
    Public CtrMOff As Integer
    Public CtrMsgC As Integer
    Public CtrMsgS As Integer
    Public CurEng As String
    Public CurEngNumber As String
    Public CurFuel As String
    Public CurImgLoaded As String
    Public CurMake As String
    Public CurModel As String
    Public CurSMod As String
    Public CurSRES As String
    Public CurVRM As String
    Public CurYear As String
    Public Cust1 As String
    Public Cust2 As String
    Public CustEmail As String
    Public DalnorenVer As String
    Public DataQResponses As Integer
    Public DecVin As String
    Public DefPgrp As Boolean
    Public DontShowQCBDR As Boolean
    Public DQ As String = Chr(34)
    Public dtBindApProdGrpAc As DataTable
    Public ECPArray As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public ECPpwd As String
    Public ECPSC As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public ECPSysID As String
    Public ECPurl As String
    Public ECPurlMN As String
    Public EmailDets As String
    Public EPSPriority As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public EstParts As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public FiltArray As Boolean
    Public FlashCnt As Integer
    Public FlashHist As Boolean
    Public Fman As SYBEMEXFocusManager
    Public FoneVALLEROAllowed As Boolean
    Public FoneVRM As Boolean
    Public FordDates As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    ''' <summary>The FPS parts included for posting (frmEstimate); the VELDATIX includes add to it too.</summary>
    Public FPSIncluded As DataTable = FPSIncludedTable()
    Public FPSOn As String
    Public FPSpwd As String
    Public FPSpwdV8 As String
    Public FPSSec As New List(Of String)
    Public FPSstocked As Integer
    Public FPSuname As String
    Public FPSunameV8 As String
    Public FPSurl As String
    Public GenArtNos As String
    Public GETPriceRET As Boolean
    Public GettingVALLEROImage As Boolean
    Public GlassArr As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public GlassC1 As String
    Public GlassC2 As String
    Public GlCmpArr As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public GTCons As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public GTConsLIST As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public Harr As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public Hdrinfo As String
    Public HideStockButton As Integer
    Public HwndPOS As Long
    Public ItemNo As String
    Public KeepRunning As Boolean
    Public KObjXml As Xml.XmlDocument
    Public Labr() As String = {String.Empty}
    Public LabToUse As String
    Public LargerFontDisplay As Integer
    Public LastUsed As String
    Public LoginERR As String
    Public LstS As String
    Public lstSubProd As New List(Of String)
    Public lstWSItem As String
    Public lstWSItems As New List(Of String)
    ''' <summary>The account code under its other name (the VRM query and catalogue note screens read it).</summary>
    Public ReadOnly Property MAMcode As String
        Get
            Return SYBEMEXCode
        End Get
    End Property
    Public man As Boolean
    Public ManufList As New List(Of String)
    Public MasterProdList As DataSet
    Public MatchFields As String
    Public MinMax As Boolean
    Public ModIndNum As String
    Public MsClick As Boolean
    Public MultiListClick As Boolean
    Public NewApCols As Boolean
    Public NewGrp As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public NoEngSec As String
    Public NotesLive As Integer
    Public Oe As Boolean
    Public OFFLINE As Boolean
    Public OneClick As Integer
    Public Oper As String
    Public ORCust1 As String
    Public ORCust2 As String
    Public OtherProdCodes As String
    Public OtherSec As String
    Public OtherSubGrp As String
    Public OtherSupp As String
    Public OtherSuppliersClicked As Boolean
    Public PagesPCSOther As String
    Public PagesSections As String
    Public PicD As String
    Public PicDAdd As String
    Public PMSSec As New List(Of String)
    Public POSHandle As String
    Public PrefAr2 As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public PressENT As Boolean
    Public PrgAr() As String = {String.Empty}
    Public PriceFileArr As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public PriceFilePrices As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public PrileriaPrefs As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public PrnArray As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public PrnVRM As Boolean
    Public ProdCodesDt As DataTable
    Public ProdDets As String
    Public ProdGrps As DataSet
    Public ProdInfo As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public ProdInfoBuy As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public ProdInformation As Integer
    Public ProdNodeCollection As TreeNodeCollection
    Public ProductSelection As DataTable
    Public ProdVer As String
    Public PromptOPC As Integer
    Public PrsGAr As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public PrtGrd As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public QAns As Boolean
    Public rc As Integer
    Public RecHist As Boolean
    Public RecordBackupLog As Boolean
    Public RedoVRM As Boolean
    Public ReloadProductList As Boolean
    Public RemoveOther As Integer
    Public ResetAll As Boolean
    Public ResGrd As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public RunBackupButton As Boolean
    Public RunBackupVRMURL As Boolean
    Public RunDingBro As Boolean
    Public RunDistinct As Boolean
    Public RunLarge As Boolean
    Public RunLocal As Boolean
    Public RunUnipartOwnData As Boolean
    Public RunValleRix As Boolean
    Public SeletecedProduct As String
    Public SentLastLine As Boolean
    Public SetFocGrid As Integer
    Public SharedNotes As String
    Public SharedNotesINV As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public ShowABut As Boolean
    Public ShowAlines As Integer
    Public ShowAllData As Boolean
    Public ShowBrHy As Boolean
    Public ShowLastVRM As Integer
    Public ShowMBut As Boolean
    Public ShowNoteINC As Integer
    Public ShwCost As Boolean
    Public SinfAR As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public singleFilter As Integer
    Public SingleItemClick As Boolean
    Public SMSurl As String
    Public SoapUrl As String
    Public SupAr As Object
    Public SuppNames As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public SuppTestName As String
    Public SYBEMEXKeyV8 As String
    Public SyvofenBranchs As String
    Public SyvofenEmails As String
    Public SyvofenVelvotoBranch As Boolean
    Public Tab_Off As Color
    Public Tdf As String
    Public TestTraceImages As Boolean
    Public TestTraceINT As String
    Public TestTraceRemImages As Boolean
    Public TestTraceScreen As Boolean
    Public TestTraceSleep As Boolean
    Public TestURL As String
    Public testV8 As Boolean
    Public Tg As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public TierLevelProducts As New List(Of String)
    Public Timcnt As Integer
    Public TmpGrd As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public TmpMsg As String
    Public TmpX As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public UpartUseHPIVRM As Integer
    Public USA As Boolean
    Public UseAPGrid As Boolean
    Public UseAPHistory As Boolean
    Public UseArnC As Boolean
    Public UseCompCol As Boolean
    Public UseCustom As Boolean
    Public UseFitTimes As Boolean
    Public UseIE As Integer
    Public UseIndVal As Integer
    Public UseONEnq As String
    Public UsePriceFA As Boolean
    Public UseQuickCo As Boolean
    Public UseRes As Boolean
    Public UseResGrd As Boolean
    Public UseUniData As String
    Public UsingDev As Boolean
    Public VALLEROArray As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public VALLEROSysID As String
    Public VectraType As String
    Public VehMdAr As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public VehVer As String
    Public VELDATIXIncluded As DataTable = FPSIncluded
    Public VrmAr() As String = {String.Empty}
    Public VRMctr As Integer
    Public VrmDate As String
    Public VrmDets As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public VrmHist() As String = {String.Empty}
    Public VRMHistAR As XArrayDBObject.XArrayDB = New XArrayDBObject.XArrayDB
    Public VRMLast As Boolean
    Public VRMPath As String
    Public VRMPword As String
    Public VrmQResponses As Integer
    Public VrmSupplier As String
    Public VRMUserName As String
    Public VRMVehOK As Boolean
    Public VRMVinNo As String
    Public windState As FormWindowState
    Public XrefPrompt As Integer
    Public XX As String
    Public Zoom As Integer
    Public Zoom2 As Integer

    Public IsTreeView As Boolean
    Public NonePreff1Suppliers As New List(Of String)
    Public NonePreff1SuppliersDone As New List(Of String)
    Public ProductTreeIndex As Integer
    Public SYBEMEXKey As String
    Public VRMEngCode As String

    Public CarWebKey As String
    Public MOTHistory As Integer
    Public ShowStock As Integer
    Public TreeViewDefault As Integer
    Public VRMAcc As VRMAccountType

    ''' <summary>
    ''' The kind of VRM look-up account (the sign-in's VRMAcc setting).
    ''' </summary>
    Public Enum VRMAccountType
        UK
        Dual
        HP
        Irish
    End Enum

    ''' <summary>
    ''' The price and stock files of the sales system go by two names each: PrineRex is the arc.dl
    ''' (ArnC) file and its array, SyvoFen the qco.dl (QuickCo) file.
    ''' </summary>
    Public Property UsePrineRex As Boolean
        Get
            Return UseArnC
        End Get
        Set(ByVal value As Boolean)
            UseArnC = value
        End Set
    End Property

    Public Property UseSyvoFen As Boolean
        Get
            Return UseQuickCo
        End Get
        Set(ByVal value As Boolean)
            UseQuickCo = value
        End Set
    End Property

    Public Property PrinerexAr As XArrayDBObject.XArrayDB
        Get
            Return ArncAr
        End Get
        Set(ByVal value As XArrayDBObject.XArrayDB)
            ArncAr = value
        End Set
    End Property

    ''' <summary>
    ''' Columns of the sales-system (AP) grid, by position.
    ''' </summary>
    Public Enum APartsCols
        Part
        Description
        Qty
        Free
        SellPrice
        TradePrice
        CostPrice
        Minimum
        Maximum
        OrderQty
        FreeField
        ProductInfo
        Complete
    End Enum

    Public Enum ExhaustCols
        PartNum = 0
        Supplier = 1
        ECPPart = 9
    End Enum

    Public Enum WhCol
        PrtNum = 0
    End Enum

    ''' <summary>The columns that the FPS includes write and frmEstimate posts (Part Nr and Qty, OtherInfo "vehicle~account" at 11).</summary>
    Private Function FPSIncludedTable() As DataTable
        FPSIncludedTable = New DataTable("FPSIncluded")
        For Each col As String In "Part Nr|Brand|Qty|Description|Nett|GM%|Surcharge|Branch Stock|Buddy Stock|Sheffield Stock|Status|OtherInfo".Split("|"c)
            FPSIncludedTable.Columns.Add(col).DefaultValue = String.Empty
        Next
    End Function

End Module
End Namespace
