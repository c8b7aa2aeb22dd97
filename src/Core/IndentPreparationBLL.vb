Namespace Cylaza.Sysatro.CAS.Core

    Public Class IndentPreparationBLL

        ' The store's items with their stock; strFilter is SQL on the item table MEDDESC, as the page builds it.
        ' Only the supplier's items when a supplier is given.
        Public Function GetMedicine(ByVal store As String, ByVal strFilter As String, ByVal supplier As String, ByVal filter2 As String, ByVal filter3 As String, ByVal filter4 As String) As DataTable
            Return GetTable("SELECT MEDDESC.IT_CODE, MEDDESC.ITC_DESC, MEDDESC.ITC_ALIAS, MEDDESC.MC_CODE, CAT.MCC_ALIAS, CAT.MCC_STOCKABLE, CAT.MCC_BATCHRQD, " &
                            "STK.ITN_QOH, MEDDESC.ITC_PURTYPE, MEDDESC.ITC_FRETYPE, MEDDESC.ITC_MRPTYPE, MEDDESC.ITN_LPRATE, MEDDESC.ITN_MRP, MEDDESC.ITN_ORIGINALMRP, " &
                            "MEDDESC.UN_CODE, UNT.UNC_ALIAS, MEDDESC.MF_CODE, MFR.MFC_DESC " &
                            "FROM ITEMS MEDDESC JOIN STOCK STK ON STK.IT_CODE = MEDDESC.IT_CODE AND STK.ST_CODE = @p0 " &
                            "JOIN ITEMCATEGORY CAT ON CAT.MC_CODE = MEDDESC.MC_CODE JOIN UNITS UNT ON UNT.UN_CODE = MEDDESC.UN_CODE " &
                            "JOIN MANUFACTURER MFR ON MFR.MF_CODE = MEDDESC.MF_CODE " &
                            "WHERE " & strFilter & " AND (@p1 = '' OR MEDDESC.SU_CODE = @p1) ORDER BY MEDDESC.ITC_DESC", store, supplier)
        End Function

    End Class

End Namespace
