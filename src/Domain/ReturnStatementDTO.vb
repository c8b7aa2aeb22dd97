Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Values for one RETURNSTATEMENT row. No CR_NO is carried because SaveReturnStatement derives
    ''' it, and StCode also picks the store whose numbers are counted.
    ''' </summary>
    Public Class ReturnStatementMasterDTO
        Public Property BillDate As Date
        Public Property CrAmount As Double
        Public Property CrDate As Date
        Public Property CrRejAmount As Double
        Public Property CrRepAmount As Double
        Public Property CrOtherAmount As Double
        Public Property MhCode As String
        Public Property RefNo As String
        Public Property Remark As String
        Public Property StCode As String
        Public Property SuCode As String
        Public Property usCode As String
    End Class

    ''' <summary>
    ''' One RETURNSTATEMENTDETAIL row. CRC_DOCSLNO and CRC_ITCSLNO must hold whole numbers because
    ''' the save applies CInt to them, whereas an empty ITC_SLNO is saved as 0. A Char property left
    ''' unset (ChrW(0)) is stored as NULL.
    ''' </summary>
    Public Class ReturnStatementDetailDTO
        Public Property CRC_DOCSLNO As String
        Public Property CRC_TYPE As Char
        Public Property CRC_DOCNO As String
        Public Property CRC_DOCTYPE As String
        Public Property ITC_SLNO As String
        Public Property CRC_ITCDOCNO As String
        Public Property IT_CODE As String
        Public Property ITN_STRIP As Double
        Public Property ITN_PACK As Double
        Public Property ITC_BATCHNO As String
        Public Property ITD_EXPDATE As Date
        Public Property PDN_QTY As Double
        Public Property CRC_MHCODE As String
        Public Property ST_CODE As String
        Public Property CrnQuantity As Double
        Public Property RJN_QTY As Double
        Public Property RPN_QTY As Double
        Public Property TX_CODE As String
        Public Property PDN_TAXPER As Double
        Public Property PDN_TAXAMT As Double
        Public Property ITC_MRPTYPE As Char
        Public Property ITC_PURTYPE As Char
        Public Property ITN_MRP As Double
        Public Property ITN_ORIGINALMRP As Double
        Public Property PRC_RETTYPE As Char
        Public Property PDN_RATE As Double
        Public Property PDN_BARCODE As Integer
        Public Property CRD_DATE As Date
        Public Property CRC_ITCSLNO As String
        Public Property IGSTPER As Double
        Public Property CGSTPER As Double
        Public Property SGSTPER As Double
    End Class

    ''' <summary>
    ''' The statement's single other charge. A CHC_TYPE of 'A' makes GetReturnStatementList add the
    ''' statement's other amount to its net amount; any other value subtracts it.
    ''' </summary>
    Public Class ReturnStatementOtherDTO
        Public Property CH_CODE As String
        Public Property CHC_TYPE As Char
        Public Property CRC_CANCEL As Char
        Public Property CRC_MHCODE As String
        Public Property CRN_AMOUNT As Double
        Public Property ST_CODE As String
    End Class

    ''' <summary>
    ''' Filled by LoadCommonParameters; PSN_GRNQTYDECIMAL is 0 when the store is not found.
    ''' </summary>
    Public Class StoreParameterDto
        Public Property HON_INVENTORYDECIMAL As Integer
        Public Property PSN_GRNQTYDECIMAL As Integer
    End Class

End Namespace
