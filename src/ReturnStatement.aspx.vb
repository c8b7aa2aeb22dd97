Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Services
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Builds supplier return statements for a pharmacy store. The user picks a supplier, pulls
''' returnable items from selected pending purchase documents into RptMed, corrects one item's
''' batch, tax and price data at a time in the RptBatch editor, optionally adds an other-charges
''' amount, and saves everything through PharmacyStoreBLL. HidKeyEdit links the two repeaters: it
''' holds the row number of the RptMed item copied into RptBatch, and BatchUpdate writes the editor
''' back into that row's hidden fields and clears the key, so saving and opening another row both
''' call it first. hidCrcSlno carries the serial of a saved or reopened statement for printing and
''' deletion, and the search popup reopens saved statements in a view mode that Clear undoes.
''' LoadAjax is a separate shared entry point that returns autocomplete HTML for suppliers,
''' manufacturers, items and taxes.
''' </summary>
Public Class PharmacyStore_ReturnStatement
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress
    ''' <summary>
    ''' Client id of the element to refocus after a postback; RptMed_ItemCommand also takes the
    ''' segment after its first underscore as a control id inside the clicked row.
    ''' </summary>
    Protected WithEvents hdnfocusid As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtDocNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents labSupplier As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtSupplier As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidSupplier As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRefNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRefDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtOtherAMount As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Type letter of the chosen other charge; when a saved statement is reopened, "A" adds the
    ''' other amount to the net amount and any other value subtracts it.
    ''' </summary>
    Protected WithEvents hidOtherChargesType As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Code of the chosen other charge; save builds an other-charges record only when this is
    ''' non-empty.
    ''' </summary>
    Protected WithEvents hidChargesCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtCNAmount As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRejectedAmount As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtReplacedAmount As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRemark As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnPending As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents BtnOtherCharges As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents txtNetAmount As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel
    ''' <summary>
    ''' Receives HON_INVENTORYDECIMAL from the hospital inventory settings on first load, so the
    ''' decimal count reaches the browser.
    ''' </summary>
    Protected WithEvents hidInventryecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Row number (hidRowNum) of the RptMed item currently loaded into RptBatch; empty means no
    ''' item is being edited, and BatchUpdate empties it after writing the editor back.
    ''' </summary>
    Protected WithEvents HidKeyEdit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents RptMed As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents RptBatch As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents BtnAddBatch As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents CloseButton As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnPrint As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnSave As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents BtnDelete As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnTempDelete As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents BtnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents BtnView As Global.System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' Serial of the statement returned by SaveReturnStatement or chosen in the search list; delete
    ''' reads it and Clear empties it.
    ''' </summary>
    Protected WithEvents hidCrcSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divFooterTools As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidQuotationSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnorderDilogClose As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents rptPendingPO As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents btnOk As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents DivPopUpPendingPO As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents BtnCreditNoteClose As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents txtSearchDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txSearchtDocNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents BtnSearchList As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents RptSearchList As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents DivPendingList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents cmbCharges As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtChargesType As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtAmount As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents DivOtherCharges As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel4 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' One helper per page instance, used for the session check, client script injection,
    ''' dd/MM/yyyy date parsing and formatting, and error logging.
    ''' </summary>
    Dim _genFun As New GenFunction

    ''' <summary>
    ''' Checks the session on every request; only the first request fills defaults, so postbacks
    ''' keep what the user typed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '----validate session-----
        _genFun.CheckSession()
        If Not Page.IsPostBack Then

            ' Both dates default to today, formatted with the invariant culture so the dd/MM/yyyy
            ' text keeps "/" whatever the server's regional settings are.
            txtDate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtRefDate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

            Dim dtbl As DataTable
            Dim DtblInventorySettings As DataTable = New PharmacyStoreBLL().GetInventorySettingsForHospital()
            Dim DtblStoreParam As DataTable = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))

            dtbl = New PharmacyStoreBLL().GetInventorySettingsForHospital()

            ' Assumes the settings table has at least one row; the first row's decimal count is
            ' handed to the page.
            hidInventryecimal.Value = dtbl.Rows(0)("HON_INVENTORYDECIMAL")

            ' Display document number
            txtDocNo.Value = New PharmacyStoreBLL().GetDocNoForReturnStatement(Session("StoreCounter"))
            ' Binds the other-charges list; later postback handlers call LoadTypes again as well.
            LoadTypes()
            ' Shows the buttons that reopening a statement from the search list hides.
            BtnOtherCharges.Visible = True
            BtnAddBatch.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Called from page script with a Type key selecting the list and sFilter holding the typed
    ''' text; returns an HTML ul whose entries call client functions such as InsertSupplier or
    ''' SelectMedicine with the picked row's values. An unknown Type returns an empty string, and
    ''' any exception, including a missing dictionary key, is logged and answered with "Initializing
    ''' Error".
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String

        Dim ObjLabBLL As New LabResultBLL
        Dim dsList As New DataTable
        Dim strHTML As New StringBuilder
        Dim strTerm As String
        strHTML.Append("")
        strTerm = ""
        Try
            ' Len of a missing session value is 0, so an expired session gets a one-item list
            ' saying so instead of data.
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                strHTML.AppendLine("<Ul>")
                strHTML.AppendLine("<li><a><span style='color:red'>Session Expired</span></a><li>")
                strHTML.AppendLine("</Ul>")
                Return strHTML.ToString()
            Else
                Select Case paramData("Type")

                    ' The supplier list is limited to the current store counter; names are
                    ' proper-cased before being shown and before being passed to InsertSupplier.
                    Case "Supplier"
                        Dim ObjPharmacyStore As New PharmacyStoreBLL
                        dsList = ObjPharmacyStore.GetSupplier(Trim(HttpContext.Current.Session("StoreCounter")), paramData("sFilter"), "")
                        If dsList.Rows.Count > 0 Then
                            strHTML.AppendLine("<Ul style='white-space: nowrap;'>")
                            For Each dr As DataRow In dsList.Rows
                                ' ScriptArg escapes the name for the quoted script argument, while
                                ' HighlightFilter HTML-encodes the visible text and marks the
                                ' typed filter inside it.
                                strHTML.AppendLine("<li><a href='javascript:void(0)' onclick=" & """" & "javascript:InsertSupplier('" & ScriptArg(StrConv(dr("SUC_NAME"), VbStrConv.ProperCase)) & "','" & dr("SU_CODE") & "');" & """" & ">" & HighlightFilter(StrConv(dr("SUC_NAME"), VbStrConv.ProperCase), paramData("sFilter")) & "</a></li>")
                            Next
                            strHTML.AppendLine("</Ul>")
                        Else
                            strHTML.AppendLine("<Ul>")
                            strHTML.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                            strHTML.AppendLine("</Ul>")
                        End If

                    ' Manufacturer search does not use the store counter; description and code go
                    ' to InsertManufacturer.
                    Case "Manufacturer"
                        Dim ObjPharmacyStore As New PharmacyStoreBLL
                        dsList = ObjPharmacyStore.GetManufacturer(paramData("sFilter"))
                        If dsList.Rows.Count > 0 Then
                            strHTML.AppendLine("<Ul style='white-space: nowrap;'>")
                            For Each dr As DataRow In dsList.Rows
                                strHTML.AppendLine("<li><a href='javascript:void(0)' onclick=" & """" & "javascript:InsertManufacturer('" & ScriptArg(StrConv(dr("MFC_DESC"), VbStrConv.ProperCase)) & "','" & dr("MF_CODE") & "');" & """" & ">" & HighlightFilter(StrConv(dr("MFC_DESC"), VbStrConv.ProperCase), paramData("sFilter")) & "</a></li>")
                            Next
                            strHTML.AppendLine("</Ul>")
                        Else
                            strHTML.AppendLine("<Ul>")
                            strHTML.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                            strHTML.AppendLine("</Ul>")
                        End If

                    ' Searches items by description; SupCode must be present in the dictionary and
                    ' is passed through to GetMedicine with the store counter.
                    Case "ItemName"
                        Dim SupCode As String
                        SupCode = ""
                        SupCode = paramData("SupCode").ToString
                        Dim BllIndentPreparation As New IndentPreparationBLL
                        Dim strFilter As String
                        strFilter = ""
                        ' The filter becomes a LIKE fragment with the text upper-cased and single
                        ' quotes doubled, e.g. sFilter "o'ne" gives " MEDDESC.ITC_DESC like
                        ' '%O''NE%'".
                        strFilter = " MEDDESC.ITC_DESC like '%" & paramData("sFilter").ToUpper().Replace("'", "''") & "%'"
                        dsList = BllIndentPreparation.GetMedicine(HttpContext.Current.Session("StoreCounter"), strFilter, SupCode, "", "", "")
                        ' With no rows no list tags are written and the result is an empty string,
                        ' unlike the Supplier branch, which returns a "No Data Found" entry.
                        If dsList.Rows.Count > 0 And Not IsNothing(dsList) Then
                            strHTML.AppendLine("<Ul>")
                        End If
                        For Each dr As DataRow In dsList.Rows
                            ' The argument order here is what SelectMedicine receives; item and
                            ' category codes are URL-encoded, description and manufacturer go
                            ' through ScriptArg, and the visible text is the highlighted
                            ' description with the category alias beside it.
                            strHTML.AppendLine("<li><a style=" & """" & "width:60%; float:left" & """" & " href='javascript:void(0)' onclick=" & """" & "javascript:SelectMedicine('" & ScriptArg(dr("ITC_DESC")) & "','" & HttpContext.Current.Server.UrlEncode(dr("IT_CODE")) & "', '" & dr("ITC_ALIAS") & "', '" & dr("MCC_ALIAS") & "','" & HttpContext.Current.Server.UrlEncode(dr("MC_CODE")) & "','" & dr("ITN_QOH") & "','" & dr("itc_purtype") & "','" & dr("itn_lprate") & "','" & dr("ITN_ORIGINALMRP") & "','" & dr("UNC_ALIAS") & "','" & dr("UN_CODE") & "','" & ScriptArg(dr("MFC_DESC")) & "' ,'" & dr("itc_fretype") & "','" & dr("MCC_STOCKABLE") & "','" & dr("MCC_BATCHRQD") & "','" & dr("ITC_MRPTYPE") & "','" & dr("ITC_PURTYPE") & "','" & dr("ITC_FRETYPE") & "','" & dr("ITN_MRP") & "','" & dr("ITN_LPRATE") & "','" & dr("mf_code") & "' );" & """" & ">" & HighlightFilter(dr("ITC_DESC").ToString(), paramData("sFilter")) & "</a><i>" & dr("MCC_ALIAS").ToString() & "</i><div class=""Clear""></div> </li>")
                        Next
                        If dsList.Rows.Count > 0 Then
                            strHTML.AppendLine("</Ul>")
                        End If
                    ' Same lookup as ItemName but matching ITC_ALIAS; it calls SelectMedicineCode
                    ' with the same arguments except the trailing manufacturer code, and also
                    ' shows the quantity on hand at the right.
                    Case "ItemCode"
                        Dim BllIndentPreparation As New IndentPreparationBLL
                        Dim strFilter As String
                        strFilter = ""
                        strFilter = " MEDDESC.ITC_ALIAS like '%" & paramData("sFilter").ToUpper().Replace("'", "''") & "%'"

                        Dim SupCode As String
                        SupCode = ""
                        SupCode = paramData("SupCode").ToString

                        dsList = BllIndentPreparation.GetMedicine(HttpContext.Current.Session("StoreCounter"), strFilter, SupCode, "", "", "")
                        If dsList.Rows.Count > 0 And Not IsNothing(dsList) Then
                            strHTML.AppendLine("<Ul>")
                        End If
                        For Each dr As DataRow In dsList.Rows
                            strHTML.AppendLine("<li><a style=" & """" & "width:60%; float:left" & """" & " href='javascript:void(0)' onclick=" & """" & "javascript:SelectMedicineCode('" & ScriptArg(dr("ITC_DESC")) & "','" & HttpContext.Current.Server.UrlEncode(dr("IT_CODE")) & "', '" & dr("ITC_ALIAS") & "', '" & dr("MCC_ALIAS") & "','" & HttpContext.Current.Server.UrlEncode(dr("MC_CODE")) & "','" & dr("ITN_QOH") & "','" & dr("itc_purtype") & "','" & dr("itn_lprate") & "','" & dr("ITN_ORIGINALMRP") & "','" & dr("UNC_ALIAS") & "','" & dr("UN_CODE") & "','" & ScriptArg(dr("MFC_DESC")) & "' ,'" & dr("itc_fretype") & "','" & dr("MCC_STOCKABLE") & "','" & dr("MCC_BATCHRQD") & "','" & dr("ITC_MRPTYPE") & "','" & dr("ITC_PURTYPE") & "','" & dr("ITC_FRETYPE") & "','" & dr("ITN_MRP") & "','" & dr("ITN_LPRATE") & "' );" & """" & ">" & HighlightFilter(dr("ITC_ALIAS").ToString(), paramData("sFilter")) & "</a><i>" & dr("MCC_ALIAS").ToString() & "</i> <i style=" & """" & "padding-left:10px; float:right" & """" & "> " & dr("ITN_QOH").ToString() & "</i><div class=""Clear""></div> </li>")
                        Next
                        If dsList.Rows.Count > 0 Then
                            strHTML.AppendLine("</Ul>")
                        End If

                    ' Tax search; CtrlId from the caller is passed back to InsertTaxes together
                    ' with the purchase, MRP and sales percentages and the free-quantity tax flag.
                    Case "Taxes"
                        Dim ObjPharmacyStore As New PharmacyStoreBLL
                        dsList = ObjPharmacyStore.GetTaxes(paramData("sFilter"))
                        If dsList.Rows.Count > 0 Then
                            strHTML.AppendLine("<Ul style='white-space: nowrap;'>")
                            For Each dr As DataRow In dsList.Rows
                                ' The full description sits in the title tooltip; the visible
                                ' label is cut to 12 characters plus "..." when the raw
                                ' description is longer than 15, so "Central Sales Tax 5%" shows
                                ' as "Central Sale...".
                                strHTML.AppendLine("<li title='" & HttpUtility.HtmlAttributeEncode(StrConv(dr("TXC_DESC"), VbStrConv.ProperCase)) & "'><a href='javascript:void(0)' onclick=" & """" & "javascript:InsertTaxes('" & ScriptArg(StrConv(dr("TXC_DESC"), VbStrConv.ProperCase)) & "','" & dr("TX_CODE") & "','" & ScriptArg(paramData("CtrlId")) & "','" & dr("TXN_PURPER") & "','" & dr("TXN_MRPPER") & "','" & dr("TXC_FREEQTYTAX") & "','" & dr("TXN_SALPER") & "');" & """" & ">" & HighlightFilter(IIf(Len(dr("TXC_DESC")) > 15, Left(StrConv(Trim(dr("TXC_DESC")), VbStrConv.ProperCase), 12) & "...", StrConv(Trim(dr("TXC_DESC")), VbStrConv.ProperCase)), paramData("sFilter")) & "</a></li>")
                            Next
                            strHTML.AppendLine("</Ul>")
                        Else
                            strHTML.AppendLine("<Ul>")
                            strHTML.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                            strHTML.AppendLine("</Ul>")
                        End If

                End Select
                ' The Select cases only append to strHTML; the finished markup is returned here
                ' for every Type.
                Return strHTML.ToString()
            End If
        Catch ex As Exception
            ' Logs with the method name and raw URL; the caller receives a fixed message rather
            ' than the exception text.
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl + "", ex, "", "")
            Return "Initializing Error"
        End Try

    End Function

    ''' <summary>
    ''' Splits the text around every case-insensitive occurrence of the filter, HTML-encodes each
    ''' piece and joins the pieces with a red span holding the encoded filter. Regex.Escape makes
    ''' characters such as "." or "(" in the typed text match literally. The marked part shows the
    ''' filter as typed, so "Paracetamol" with filter "para" becomes "&lt;span
    ''' ...&gt;para&lt;/span&gt;cetamol".
    ''' </summary>
    Private Shared Function HighlightFilter(ByVal text As String, ByVal filter As String) As String
        Return String.Join("<span style='color:red'>" & HttpUtility.HtmlEncode(filter) & "</span>", Regex.Split(text, Regex.Escape(filter), RegexOptions.IgnoreCase).Select(Function(part) HttpUtility.HtmlEncode(part)))
    End Function

    ' A value for a quoted script argument inside a double-quoted onclick attribute.
    Private Shared Function ScriptArg(ByVal value As Object) As String
        ' JavaScriptStringEncode first escapes quotes and backslashes for the script string, then
        ' HtmlAttributeEncode protects that result inside the double-quoted attribute; the browser
        ' removes the attribute encoding before the script runs, which is why the calls are nested
        ' in this order. Null and DBNull become an empty string through Convert.ToString.
        Return HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(Convert.ToString(value)))
    End Function

    ''' <summary>
    ''' Saves a new statement. It commits any open batch edit, validates supplier, reference number
    ''' and date, builds the master, one detail per qualifying RptMed row and the optional
    ''' other-charges record, then calls SaveReturnStatement. On success the print prompt is queued
    ''' and the form is cleared; every failure shows a message and leaves the form as it was.
    ''' </summary>
    Protected Sub btnSave_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.ServerClick
        Dim objReturnStatementMaster As ReturnStatementMasterDTO
        Dim objReturnStatementDetail As ReturnStatementDetailDTO
        Dim objReturnStatementOther As ReturnStatementOtherDTO

        Dim ObjPharmacyStore As PharmacyStoreBLL
        Dim LstReturnStatementDetailDto As List(Of ReturnStatementDetailDTO)

        Dim dtblStoreParam, dtblSupplier As DataTable
        Dim pbillDate As Date
        Dim strReturnStatementNo As String
        Dim Igst As String
        Dim cgstPer As Double
        Dim Sgstper As Double
        Dim cgstpos As Double

        Try
            ' The save stops only when the batch editor holds a row that could not be written
            ' back; with the editor empty, BatchUpdate's False result is ignored and the save goes
            ' on.
            If BatchUpdate() = False AndAlso RptBatch.Items.Count > 0 Then Exit Sub

            ' Supplier needs both the stored code and the visible name, so a name typed without a
            ' stored code is rejected.
            If hidSupplier.Value.Trim.Length <= 0 Or txtSupplier.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Supplier cannot be blank ');", True)
                txtSupplier.Focus()
                Exit Sub
            ElseIf txtRefNo.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Ref # cannot be blank ');", False)
                txtRefNo.Focus()
                Exit Sub
            End If
            ' The reference date is optional; when blank, pbillDate keeps the default Date value
            ' and that is saved as the bill date.
            If txtRefDate.Value.Trim.Length > 0 Then
                If _genFun.ConvertToDate(txtRefDate.Value.Trim(), pbillDate, "dd/MM/yyyy") = False Then
                    _genFun.RunScript(Me, "ShowError('Warning','Invalid Ref Date ');", True)
                    txtRefDate.Focus()
                    Exit Sub
                End If
            End If

            objReturnStatementMaster = New ReturnStatementMasterDTO
            ObjPharmacyStore = New PharmacyStoreBLL
            LstReturnStatementDetailDto = New List(Of ReturnStatementDetailDTO)
            dtblSupplier = New DataTable
            dtblStoreParam = New DataTable

            ' Amounts go through Val, which reads the leading number and ignores the rest, so
            ' "12.50abc" gives 12.5 and blank gives 0.
            With objReturnStatementMaster
                .BillDate = pbillDate
                .CrAmount = Val(txtCNAmount.Value.Trim())
                .CrDate = Date.Now.Date
                .CrRejAmount = Val(txtRejectedAmount.Value.Trim())
                .CrRepAmount = Val(txtReplacedAmount.Value.Trim())
                .CrOtherAmount = Val(txtOtherAMount.Value.Trim())
                ' HoCode, StoreCounter and UserCode come from the session, not from the form.
                .MhCode = Session("HoCode")
                .RefNo = txtRefNo.Value.Trim()
                .Remark = txtRemark.Value.Trim
                .StCode = Session("StoreCounter")
                .SuCode = hidSupplier.Value.Trim
                .usCode = Session("UserCode")


                Dim dtblSupData As DataTable
                ' Loads every supplier of the store and picks the chosen code to read its SUC_IGST
                ' flag.
                dtblSupData = ObjPharmacyStore.GetSupplier(.StCode, "", "")


                ' Igst becomes "Y" or "N" only when the supplier row exists with a non-null flag;
                ' otherwise it stays Nothing, which is unequal to "Y", so the detail rows take the
                ' CGST/SGST split.
                If (dtblSupData.Rows.Count > 0) Then
                    If (dtblSupData.Select("SU_CODE='" & .SuCode & "'").Count > 0) Then
                        dtblSupplier = dtblSupData.Select("SU_CODE='" & .SuCode & "'").CopyToDataTable()
                        If Not IsDBNull(dtblSupplier.Rows(0)("SUC_IGST")) Then
                            If (dtblSupplier.Rows(0)("SUC_IGST") = "Y") Then
                                Igst = "Y"
                            Else
                                Igst = "N"
                            End If
                        End If
                    End If
                End If

            End With

            ' Each RptMed row is read back from its inputs and hidden fields, which BatchUpdate
            ' keeps current.
            For Each item As RepeaterItem In RptMed.Items
                With item
                    ' A row is saved only if at least one of the credit-note, replaced or rejected
                    ' quantities is positive and its pending quantity is also positive; other rows
                    ' are skipped without a message.
                    If Val(CType(.FindControl("txtCNQuantity"), HtmlInputText).Value.Trim) > 0 Or Val(CType(.FindControl("txtReplacedQuantity"), HtmlInputText).Value.Trim) > 0 Or Val(CType(.FindControl("txtRejectedQuantity"), HtmlInputText).Value.Trim) > 0 Then
                        If Val(CType(.FindControl("txtPending"), HtmlInputText).Value.Trim()) > 0 Then

                            objReturnStatementDetail = New ReturnStatementDetailDTO

                            objReturnStatementDetail.CRC_DOCSLNO = CType(.FindControl("hidDocSlno"), HtmlInputHidden).Value.Trim
                            ' Type codes are single characters; CType to Char keeps the first
                            ' character of the hidden value.
                            objReturnStatementDetail.CRC_TYPE = CType(CType(.FindControl("HidTypeCode"), HtmlInputHidden).Value.Trim, Char)
                            objReturnStatementDetail.CRC_DOCNO = CType(.FindControl("txtDocNo"), HtmlInputText).Value.Trim
                            objReturnStatementDetail.CRC_DOCTYPE = CType(.FindControl("hidDocType"), HtmlInputHidden).Value.Trim
                            objReturnStatementDetail.ITC_SLNO = CType(.FindControl("hidItSlno"), HtmlInputHidden).Value.Trim
                            objReturnStatementDetail.CRC_ITCDOCNO = CType(.FindControl("hidItDocNo"), HtmlInputHidden).Value.Trim
                            objReturnStatementDetail.IT_CODE = CType(.FindControl("hidMedCode"), HtmlInputHidden).Value.Trim
                            objReturnStatementDetail.ITN_STRIP = Val(CType(.FindControl("hidItnStrip"), HtmlInputHidden).Value.Trim)
                            objReturnStatementDetail.ITN_PACK = Val(CType(.FindControl("hidItnPack"), HtmlInputHidden).Value.Trim)
                            objReturnStatementDetail.ITC_BATCHNO = CType(.FindControl("hidBatchNo"), HtmlInputHidden).Value.Trim

                            ' The expiry must parse as dd/MM/yyyy; a bad value throws, the catch
                            ' below shows "Failed to save", and no statement is written.
                            If _genFun.ConvertToDate(CType(.FindControl("hidExpDate"), HtmlInputHidden).Value.Trim, objReturnStatementDetail.ITD_EXPDATE, "dd/MM/yyyy") = False Then
                                Throw New Exception("Invalid Ex date")
                            End If

                            objReturnStatementDetail.PDN_QTY = Val(CType(.FindControl("hidQuantity"), HtmlInputHidden).Value.Trim)

                            objReturnStatementDetail.CRC_MHCODE = Session("HoCode")
                            objReturnStatementDetail.ST_CODE = Session("StoreCounter")

                            ' The three quantities entered in the row are sent as separate values.
                            objReturnStatementDetail.CrnQuantity = Val(CType(.FindControl("txtCNQuantity"), HtmlInputText).Value.Trim)
                            objReturnStatementDetail.RJN_QTY = Val(CType(.FindControl("txtRejectedQuantity"), HtmlInputText).Value.Trim)
                            objReturnStatementDetail.RPN_QTY = Val(CType(.FindControl("txtReplacedQuantity"), HtmlInputText).Value.Trim)

                            objReturnStatementDetail.TX_CODE = CType(.FindControl("hidTaxCode"), HtmlInputHidden).Value.Trim
                            objReturnStatementDetail.PDN_TAXPER = Val(CType(.FindControl("HidTaxPurPercent"), HtmlInputHidden).Value.Trim)
                            objReturnStatementDetail.PDN_TAXAMT = Val(CType(.FindControl("hidTaxAmount"), HtmlInputHidden).Value.Trim)

                            objReturnStatementDetail.ITC_MRPTYPE = CType(CType(.FindControl("hidMrpType"), HtmlInputHidden).Value.Trim, Char)

                            objReturnStatementDetail.ITC_PURTYPE = CType(CType(.FindControl("hidPurType"), HtmlInputHidden).Value.Trim, Char)
                            objReturnStatementDetail.ITN_MRP = Val(CType(.FindControl("hidMrp"), HtmlInputHidden).Value.Trim)
                            objReturnStatementDetail.ITN_ORIGINALMRP = Val(CType(.FindControl("hidOriginalMrp"), HtmlInputHidden).Value.Trim)

                            objReturnStatementDetail.PRC_RETTYPE = CType(CType(.FindControl("HidRetType"), HtmlInputHidden).Value.Trim, Char)

                            objReturnStatementDetail.PDN_RATE = Val(CType(.FindControl("hidRate"), HtmlInputHidden).Value.Trim)
                            objReturnStatementDetail.PDN_BARCODE = CInt(Val(CType(.FindControl("hidBarCode"), HtmlInputHidden).Value.Trim))


                            objReturnStatementDetail.CRD_DATE = Date.Now.Date
                            objReturnStatementDetail.CRC_ITCSLNO = CType(.FindControl("hidCrItSlno"), HtmlInputHidden).Value.Trim

                            ' Tax split per row: with Igst "Y" the whole purchase tax percent is
                            ' IGST; otherwise the item's ITN_CGSTPER is the CGST share, in percent
                            ' of that tax, and SGST takes the rest.
                            Sgstper = 0
                            cgstpos = 0
                            cgstPer = objReturnStatementDetail.PDN_TAXPER
                            If (Igst = "Y") Then
                                objReturnStatementDetail.IGSTPER = objReturnStatementDetail.PDN_TAXPER
                                objReturnStatementDetail.CGSTPER = 0
                                objReturnStatementDetail.SGSTPER = 0

                            Else
                                ' When the item code is empty or the item has no record, cgstpos
                                ' stays 0, so CGST is 0 and SGST gets the whole percentage.
                                If (Len(objReturnStatementDetail.IT_CODE) > 0) Then
                                    dtblStoreParam = New DataTable
                                    dtblStoreParam = ObjPharmacyStore.GetPackStripQty(objReturnStatementDetail.IT_CODE)
                                    If (dtblStoreParam.Rows.Count > 0) Then
                                        cgstpos = If(Not IsDBNull(dtblStoreParam.Rows(0)("ITN_CGSTPER")), dtblStoreParam.Rows(0)("ITN_CGSTPER"), 0)
                                        Sgstper = If(Not IsDBNull(dtblStoreParam.Rows(0)("ITN_SGSTPER")), dtblStoreParam.Rows(0)("ITN_SGSTPER"), 0)
                                    End If
                                End If

                                objReturnStatementDetail.IGSTPER = 0
                                ' Example: PDN_TAXPER 12 with ITN_CGSTPER 50 gives CGST 6.00 and
                                ' SGST 6.00; PDN_TAXPER 5 with 33 gives CGST 1.65 and SGST 3.35.
                                ' FormatNumber rounds to two places without grouping, so the text
                                ' converts back to a number.
                                objReturnStatementDetail.CGSTPER = FormatNumber(objReturnStatementDetail.PDN_TAXPER * cgstpos * 0.01, 2, TriState.True, TriState.False, TriState.False)
                                objReturnStatementDetail.SGSTPER = FormatNumber((objReturnStatementDetail.PDN_TAXPER - objReturnStatementDetail.CGSTPER), 2, TriState.True, TriState.False, TriState.False)

                            End If
                            LstReturnStatementDetailDto.Add(objReturnStatementDetail)

                        End If
                    End If
                End With
            Next

            ' Nothing qualified above, so the business layer is not called.
            If LstReturnStatementDetailDto.Count <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','No item found for save ');", True)
                Exit Sub
            End If

            objReturnStatementOther = New ReturnStatementOtherDTO
            ' Other charges are saved only when a charge was picked; the amount is stored as its
            ' absolute value, and the type letter carries the sign, as in the net amount shown
            ' when a statement is reopened.
            If hidChargesCode.Value.Trim().Length > 0 Then
                With objReturnStatementOther
                    .CH_CODE = hidChargesCode.Value.Trim
                    .CHC_TYPE = CType(hidOtherChargesType.Value.Trim, Char)
                    .CRC_CANCEL = "N"c
                    .CRC_MHCODE = Session("HoCode")
                    .CRN_AMOUNT = Math.Abs(Val(txtOtherAMount.Value.Trim))
                    .ST_CODE = Session("StoreCounter")
                End With
            Else
                ' Nothing tells SaveReturnStatement that there is no other-charges record.
                objReturnStatementOther = Nothing
            End If

            strReturnStatementNo = ""
            ' The business layer returns the new statement serial, or the text "False" when saving
            ' failed.
            strReturnStatementNo = ObjPharmacyStore.SaveReturnStatement(objReturnStatementMaster, LstReturnStatementDetailDto, objReturnStatementOther)

            If strReturnStatementNo <> "False" Then
                hidCrcSlno.Value = strReturnStatementNo
                ' The serial is embedded in the script before Clear empties hidCrcSlno, so the
                ' print dialog still gets it.
                _genFun.RunScript(Me, " $('#divconfirmation').text('Data saved successfully,Do you want to print?'); ShowPrintDialog('" & hidCrcSlno.Value & "');", False)
                Clear()
            Else
                _genFun.RunScript(Me, "ShowError('Error','Failed to save ');", False)
                Exit Sub
            End If
        Catch ex As Exception
            ' Also reached by the invalid expiry date thrown above.
            _genFun.RunScript(Me, "ShowError('Error','Failed to save ');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns the page to new-entry mode. It empties the three repeaters by binding empty tables,
    ''' resets amounts to "0.00" and dates to today, fetches the next document number and restores
    ''' the button set used for a new statement. It does not rebind the charges list; BtnCancel
    ''' calls LoadTypes afterwards.
    ''' </summary>
    Private Sub Clear()

        RptBatch.DataSource = New DataTable
        RptBatch.DataBind()

        RptMed.DataSource = New DataTable
        RptMed.DataBind()

        rptPendingPO.DataSource = New DataTable
        rptPendingPO.DataBind()

        hidSupplier.Value = ""
        txtSupplier.Value = ""

        txtAmount.Value = "0.00"
        txtChargesType.Value = ""
        txtCNAmount.Value = "0.00"
        txtDate.Value = New GenFunction().GetDateString(Date.Now, "dd/MM/yyyy")
        ' Fetches the document number again, as the first load does.
        txtDocNo.Value = New PharmacyStoreBLL().GetDocNoForReturnStatement(Session("StoreCounter"))
        txtNetAmount.Value = "0.00"
        txtOtherAMount.Value = "0.00"
        txtRefDate.Value = New GenFunction().GetDateString(Date.Now, "dd/MM/yyyy")
        txtRefNo.Value = ""
        txtRejectedAmount.Value = "0.00"
        txtRemark.Value = ""
        txtReplacedAmount.Value = "0.00"

        hidChargesCode.Value = ""
        HidKeyEdit.Value = ""
        hidOtherChargesType.Value = ""
        hidQuotationSlno.Value = ""
        hidCrcSlno.Value = ""

        ' Save, pending, other-charges and add-batch buttons are shown; cancel, delete and print,
        ' used for a reopened statement, are hidden.
        btnSave.Visible = True
        BtnCancel.Visible = False
        BtnDelete.Visible = False
        btnPrint.Visible = False
        btnPending.Visible = True
        BtnOtherCharges.Visible = True
        BtnAddBatch.Visible = True


    End Sub
    ''' <summary>
    ''' Formats a bound value with the store's HON_INVENTORYDECIMAL places and no thousands
    ''' separators; DBNull is shown as zero, e.g. 12.5 with 2 places gives "12.50". Store parameters
    ''' are loaded on every call, so each formatted value costs one lookup.
    ''' </summary>
    Protected Function formatRate(ByVal Val As Object) As String

        Dim RetVal As String
        Dim objStoreParameter As StoreParameterDto
        Dim objPharmacyStore As New PharmacyStoreBLL
        objStoreParameter = objPharmacyStore.LoadCommonParameters(Session("StoreCounter"), Session("HoCode"))

        If IsDBNull(Val) = True Then
            RetVal = FormatNumber(0, Convert.ToInt32(objStoreParameter.HON_INVENTORYDECIMAL), TriState.UseDefault, TriState.UseDefault, TriState.False)
        Else
            RetVal = FormatNumber(CType(Val, Decimal), Convert.ToInt32(objStoreParameter.HON_INVENTORYDECIMAL), TriState.UseDefault, TriState.UseDefault, TriState.False)
        End If
        Return RetVal
    End Function
    ''' <summary>
    ''' Same as formatRate but with the store's PSN_GRNQTYDECIMAL places, for quantities; DBNull
    ''' gives zero.
    ''' </summary>
    Protected Function FormatQty(ByVal Val As Object) As String
        Dim RetVal As String

        Dim objStoreParameter As StoreParameterDto
        Dim objPharmacyStore As New PharmacyStoreBLL
        objStoreParameter = objPharmacyStore.LoadCommonParameters(Session("StoreCounter"), Session("HoCode"))

        If IsDBNull(Val) = True Then
            RetVal = FormatNumber(0, CType(objStoreParameter.PSN_GRNQTYDECIMAL, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
        Else
            RetVal = FormatNumber(CType(Val, Decimal), CType(objStoreParameter.PSN_GRNQTYDECIMAL, Integer), TriState.UseDefault, TriState.UseDefault, TriState.False)
        End If
        Return RetVal
    End Function
    ''' <summary>
    ''' Always two decimal places whatever the store settings; DBNull gives zero.
    ''' </summary>
    Protected Function FormatDiscountRate(ByVal Val As Object) As String

        Dim RetVal As String

        Dim objStoreParameter As StoreParameterDto
        Dim objPharmacyStore As New PharmacyStoreBLL
        objStoreParameter = objPharmacyStore.LoadCommonParameters(Session("StoreCounter"), Session("HoCode"))

        If IsDBNull(Val) = True Then
            RetVal = FormatNumber(0, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
        Else
            RetVal = FormatNumber(CType(Val, Decimal), 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Opens the pending-document popup for the chosen supplier; the supplier code must be set
    ''' first, because the lookup is keyed on it and on the store counter.
    ''' </summary>
    Protected Sub btnPending_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPending.ServerClick
        Try

            Dim ObjPharmacyStore As New PharmacyStoreBLL
            Dim DtblPendingPo As New DataTable
            If hidSupplier.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Supplier cannot be blank ');", True)
                txtSupplier.Focus()
                Exit Sub
            End If

            DtblPendingPo = ObjPharmacyStore.GetPendingPO(hidSupplier.Value.Trim, Session("StoreCounter"), "")
            If DtblPendingPo.Rows.Count > 0 Then

                rptPendingPO.DataSource = DtblPendingPo
                rptPendingPO.DataBind()
                ' DataTable() is a page script function run after the repeater is rebound; the
                ' popup div is then made visible.
                _genFun.RunScript(Me, "DataTable();", True)
                DivPopUpPendingPO.Visible = True
            Else
                ' No pending documents: warn and keep the popup hidden.
                _genFun.RunScript(Me, "ShowError('Warning','No pending PO\'s found against supplier ');", True)
                txtSupplier.Focus()
                DivPopUpPendingPO.Visible = False
            End If


        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Unable to open Pending PO\'s');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Closing empties the popup list and hides it.
    ''' </summary>
    Protected Sub btnorderDilogClose_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles btnorderDilogClose.Click
        rptPendingPO.DataSource = New DataTable
        rptPendingPO.DataBind()
        DivPopUpPendingPO.Visible = False
    End Sub

    ''' <summary>
    ''' Turns the checked rows of the pending popup into two quoted, comma-separated serial lists,
    ''' loads their returnable items into RptMed and empties the batch editor. Nothing is loaded
    ''' unless at least one row is checked and at least one list is non-empty. LoadTypes runs in
    ''' Finally on every path, including the warning path.
    ''' </summary>
    Protected Sub btnOk_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.ServerClick
        Try

            Dim intCheckCount As Integer
            Dim strpca_slno, strpda_slno As String
            intCheckCount = 0
            strpca_slno = ""
            strpda_slno = ""

            For Each item As RepeaterItem In rptPendingPO.Items
                With item
                    If CType(.FindControl("chkAddPO"), HtmlInputCheckBox).Checked Then
                        intCheckCount += 1

                        If CType(.FindControl("hidPRC_SLNO"), HtmlInputHidden).Value.Trim.Length > 0 Then
                            ' Each value loses any leading quote and has its quotes doubled before
                            ' being wrapped, so checked serials A1 and B2 build "'A1','B2',", and
                            ' the trailing comma is trimmed before the call.
                            strpca_slno += "'" & CType(.FindControl("hidPRC_SLNO"), HtmlInputHidden).Value.Trim.TrimStart("'"c).Replace("'", "''") & "',"
                        End If

                        If CType(.FindControl("hidPCC_SLNO"), HtmlInputHidden).Value.Trim.Length > 0 Then
                            strpda_slno += "'" & CType(.FindControl("hidPCC_SLNO"), HtmlInputHidden).Value.Trim.TrimStart("'"c).Replace("'", "''") & "',"
                        End If

                    End If
                End With
            Next

            If intCheckCount > 0 And (strpda_slno.Trim.Length > 0 Or strpca_slno.Trim.Length > 0) Then
                Dim dtblMed As New DataTable
                Dim ObjPharmacyStore As New PharmacyStoreBLL
                ' Both lists go to the business layer with the supplier; a list with no entries is
                ' passed as an empty string.
                dtblMed = ObjPharmacyStore.GetPendingPOForReturnStatement(hidSupplier.Value.Trim, strpca_slno.Trim.TrimEnd(","c), strpda_slno.Trim.TrimEnd(","c))
                RptMed.DataSource = dtblMed
                RptMed.DataBind()
                DivPopUpPendingPO.Visible = False
                ' The loaded items replace earlier ones, so the batch editor is emptied too.
                RptBatch.DataSource = New DataTable
                RptBatch.DataBind()
            Else
                _genFun.RunScript(Me, "ShowError('Warning','No PO\'s selected ');", True)
                ' The popup stays open so the user can tick rows.
                DivPopUpPendingPO.Visible = True
            End If

        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Unable to load pending PO s ');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        Finally
            LoadTypes()

        End Try
    End Sub

    ''' <summary>
    ''' Handles RptMed's Edit command. It commits any row already open in the batch editor, then
    ''' copies the clicked row's hidden batch, tax and price values into a one-row table bound to
    ''' RptBatch and records the row number in HidKeyEdit. Finally always rebinds the charges list
    ''' and restores focus, also after an early Exit Sub.
    ''' </summary>
    Protected Sub RptMed_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptMed.ItemCommand
        Dim dtblBatch As DataTable
        Dim drowBatch As DataRow
        Try

            For Each item As RepeaterItem In RptMed.Items
                ' Clears the highlight of every row so that only the row being edited is shaded
                ' afterwards.
                CType(item.FindControl("RptRow"), HtmlTableRow).Attributes.Remove("style")
            Next

            ' Edit document For batch ------------------------------------------------

            If e.CommandName = "Edit" Then
                ' Another row is open: write it back first; if its validation fails, the editor
                ' keeps that row and the click is ignored.
                If HidKeyEdit.Value.Trim.Length > 0 Then
                    If BatchUpdate() = True Then

                        ' Columns of the one-row table that feeds RptBatch; every value comes from
                        ' the clicked row's hidden fields.
                        dtblBatch = New DataTable
                        dtblBatch.Columns.Add("BatchNo")
                        dtblBatch.Columns.Add("PcdExpDate")
                        dtblBatch.Columns.Add("TaxAmount")
                        dtblBatch.Columns.Add("TaxCode")
                        dtblBatch.Columns.Add("TaxDesc")
                        dtblBatch.Columns.Add("PurchType")
                        dtblBatch.Columns.Add("PdnRate")
                        dtblBatch.Columns.Add("RpAmount")
                        dtblBatch.Columns.Add("ItnOriginalMrp")
                        dtblBatch.Columns.Add("ItnMrp")
                        dtblBatch.Columns.Add("MrpType")
                        dtblBatch.Columns.Add("TaxPurPercent")
                        drowBatch = dtblBatch.NewRow()
                        drowBatch("BatchNo") = CType(e.Item.FindControl("hidBatchNo"), HtmlInputHidden).Value.Trim
                        drowBatch("PcdExpDate") = CType(e.Item.FindControl("hidExpDate"), HtmlInputHidden).Value.Trim
                        drowBatch("TaxAmount") = Val(CType(e.Item.FindControl("hidTaxAmount"), HtmlInputHidden).Value.Trim)
                        drowBatch("TaxCode") = CType(e.Item.FindControl("hidTaxCode"), HtmlInputHidden).Value.Trim
                        drowBatch("TaxDesc") = CType(e.Item.FindControl("hidTaxDesc"), HtmlInputHidden).Value.Trim
                        drowBatch("PurchType") = CType(e.Item.FindControl("hidPurType"), HtmlInputHidden).Value.Trim
                        drowBatch("PdnRate") = Val(CType(e.Item.FindControl("hidRate"), HtmlInputHidden).Value.Trim)
                        drowBatch("RpAmount") = Val(CType(e.Item.FindControl("hidAmount"), HtmlInputHidden).Value.Trim)
                        drowBatch("ItnOriginalMrp") = Val(CType(e.Item.FindControl("hidOriginalMrp"), HtmlInputHidden).Value.Trim)
                        drowBatch("ItnMrp") = Val(CType(e.Item.FindControl("hidMrp"), HtmlInputHidden).Value.Trim)
                        drowBatch("MrpType") = CType(e.Item.FindControl("hidMrpType"), HtmlInputHidden).Value.Trim
                        drowBatch("TaxPurPercent") = Val(CType(e.Item.FindControl("HidTaxPurPercent"), HtmlInputHidden).Value.Trim)
                        ' From here on BatchUpdate writes the editor back to this row.
                        HidKeyEdit.Value = CType(e.Item.FindControl("hidRowNum"), HtmlInputHidden).Value.Trim
                        dtblBatch.Rows.Add(drowBatch)
                        dtblBatch.AcceptChanges()

                        RptBatch.DataSource = dtblBatch
                        RptBatch.DataBind()
                        ' Shades the edited row; the shading is removed on the next command or by
                        ' BatchUpdate.
                        CType(e.Item.FindControl("RptRow"), HtmlTableRow).Attributes.CssStyle.Add("background-color", "#F3D8B7")
                        CType(e.Item.FindControl("txtCNQuantity"), HtmlInputText).Focus()

                    Else
                        Exit Sub
                    End If

                Else

                    ' No row was open, so the clicked row is loaded directly; this branch leaves
                    ' focus to the script that reads hdnfocusid instead of focusing the quantity
                    ' box.
                    dtblBatch = New DataTable
                    dtblBatch.Columns.Add("BatchNo")
                    dtblBatch.Columns.Add("PcdExpDate")
                    dtblBatch.Columns.Add("TaxAmount")
                    dtblBatch.Columns.Add("TaxCode")
                    dtblBatch.Columns.Add("TaxDesc")
                    dtblBatch.Columns.Add("PurchType")
                    dtblBatch.Columns.Add("PdnRate")
                    dtblBatch.Columns.Add("RpAmount")
                    dtblBatch.Columns.Add("ItnOriginalMrp")
                    dtblBatch.Columns.Add("ItnMrp")
                    dtblBatch.Columns.Add("MrpType")
                    dtblBatch.Columns.Add("TaxPurPercent")
                    drowBatch = dtblBatch.NewRow()
                    drowBatch("BatchNo") = CType(e.Item.FindControl("hidBatchNo"), HtmlInputHidden).Value.Trim
                    drowBatch("PcdExpDate") = CType(e.Item.FindControl("hidExpDate"), HtmlInputHidden).Value.Trim
                    drowBatch("TaxAmount") = Val(CType(e.Item.FindControl("hidTaxAmount"), HtmlInputHidden).Value.Trim)
                    drowBatch("TaxCode") = CType(e.Item.FindControl("hidTaxCode"), HtmlInputHidden).Value.Trim
                    drowBatch("TaxDesc") = CType(e.Item.FindControl("hidTaxDesc"), HtmlInputHidden).Value.Trim
                    drowBatch("PurchType") = CType(e.Item.FindControl("hidPurType"), HtmlInputHidden).Value.Trim
                    drowBatch("PdnRate") = Val(CType(e.Item.FindControl("hidRate"), HtmlInputHidden).Value.Trim)
                    drowBatch("RpAmount") = Val(CType(e.Item.FindControl("hidAmount"), HtmlInputHidden).Value.Trim)
                    drowBatch("ItnOriginalMrp") = Val(CType(e.Item.FindControl("hidOriginalMrp"), HtmlInputHidden).Value.Trim)
                    drowBatch("ItnMrp") = Val(CType(e.Item.FindControl("hidMrp"), HtmlInputHidden).Value.Trim)
                    drowBatch("MrpType") = CType(e.Item.FindControl("hidMrpType"), HtmlInputHidden).Value.Trim
                    drowBatch("TaxPurPercent") = Val(CType(e.Item.FindControl("HidTaxPurPercent"), HtmlInputHidden).Value.Trim)
                    HidKeyEdit.Value = CType(e.Item.FindControl("hidRowNum"), HtmlInputHidden).Value.Trim
                    dtblBatch.Rows.Add(drowBatch)
                    dtblBatch.AcceptChanges()

                    RptBatch.DataSource = dtblBatch
                    RptBatch.DataBind()
                    CType(e.Item.FindControl("RptRow"), HtmlTableRow).Attributes.CssStyle.Add("background-color", "#F3D8B7")

                    _genFun.RunScript(Me, "$('#'+ $('#hdnfocusid').val()).focus();", True)

                End If

            End If

        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Unable to edit ');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        Finally
            ' Expects hdnfocusid to contain an underscore; the second segment, e.g.
            ' "txtCNQuantity" from "x_txtCNQuantity_3", is looked up inside the clicked row and
            ' focused on both server and client.
            LoadTypes()
            If hdnfocusid.Value <> "" Then
                CType(e.Item.FindControl(hdnfocusid.Value.Split("_"c)(1)), HtmlInputText).Focus()
                _genFun.RunScript(Me, "$('#'+ $('#hdnfocusid').val()).focus();", True)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sets the two dropdowns of the batch editor from the hidden purchase and MRP type values
    ''' bound into the row. Only ListItemType.Item rows are handled, which covers the single row the
    ''' editor holds; errors are only logged.
    ''' </summary>
    Protected Sub RptBatch_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptBatch.ItemDataBound
        Try
            If e.Item.ItemType = ListItemType.Item Then
                CType(e.Item.FindControl("CmbPurType"), HtmlSelect).Value = CType(e.Item.FindControl("hidPurType"), HtmlInputHidden).Value.Trim
                CType(e.Item.FindControl("CmbMrpType"), HtmlSelect).Value = CType(e.Item.FindControl("hidMrpType"), HtmlInputHidden).Value.Trim
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the open batch edit back to its RptMed row; a False result has already shown its own
    ''' warning, and the charges list is rebound either way.
    ''' </summary>
    Protected Sub BtnAddBatch_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddBatch.ServerClick
        BatchUpdate()
        LoadTypes()
    End Sub


    ''' <summary>
    ''' Writes the RptBatch editor back to the RptMed row whose hidRowNum equals HidKeyEdit, then
    ''' empties the editor and the key and returns True. It returns False after a warning when no
    ''' row is open, the editor is empty, the expiry is not a dd/MM/yyyy date or the MRP is below
    ''' the rate. If no row matches the key, or an exception is caught and logged, the function ends
    ''' without a value and so returns False.
    ''' </summary>
    Private Function BatchUpdate() As Boolean
        Dim pexpdate As Date
        Try
            If HidKeyEdit.Value.Trim.Length > 0 Then
                For Each item As RepeaterItem In RptMed.Items
                    With item
                        ' Removes row highlights while walking, so the edited row is no longer
                        ' shaded once written back.
                        CType(.FindControl("RptRow"), HtmlTableRow).Attributes.Remove("style")
                        If CType(.FindControl("hidRowNum"), HtmlInputHidden).Value.Trim = HidKeyEdit.Value.Trim Then
                            If RptBatch.Items.Count > 0 Then
                                ' The editor holds a single row, so its first item is the batch
                                ' being edited.
                                CType(.FindControl("hidBatchNo"), HtmlInputHidden).Value = CType(RptBatch.Items(0).FindControl("txtBatch"), HtmlInputText).Value.Trim
                                If _genFun.ConvertToDate(CType(RptBatch.Items(0).FindControl("txtExpDate"), HtmlInputText).Value.Trim, pexpdate, "dd/MM/yyyy") = False Then
                                    _genFun.RunScript(Me, "ShowError('Warning','Invalid date ');", True)
                                    CType(RptBatch.Items(0).FindControl("txtExpDate"), HtmlInputText).Focus()
                                    Return False
                                Else
                                    ' MRP and rate are parsed with Double.Parse, so blank or
                                    ' non-numeric text throws and ends in the catch below; MRP 10
                                    ' with rate 12 is rejected, while equal values pass.
                                    If Double.Parse(CType(RptBatch.Items(0).FindControl("txtMrp"), HtmlInputText).Value) < Double.Parse(CType(RptBatch.Items(0).FindControl("txtRate"), HtmlInputText).Value) Then
                                        _genFun.RunScript(Me, "ShowError('Warning','MRP should be greater than purchase rate')", False)
                                        CType(RptBatch.Items(0).FindControl("txtRate"), HtmlInputText).Focus()
                                        Return False
                                    Else
                                        ' Stores the expiry back in dd/MM/yyyy form; the numeric
                                        ' fields pass through Val, so unreadable text is stored as
                                        ' 0.
                                        CType(.FindControl("hidExpDate"), HtmlInputHidden).Value = _genFun.GetDateString(pexpdate, "dd/MM/yyyy")
                                        CType(.FindControl("hidTaxAmount"), HtmlInputHidden).Value = Val(CType(RptBatch.Items(0).FindControl("txtTaxAmount"), HtmlInputText).Value.Trim)
                                        CType(.FindControl("hidTaxCode"), HtmlInputHidden).Value = CType(RptBatch.Items(0).FindControl("hidTaxid"), HtmlInputHidden).Value.Trim
                                        CType(.FindControl("hidTaxDesc"), HtmlInputHidden).Value = CType(RptBatch.Items(0).FindControl("txtTaxName"), HtmlInputText).Value.Trim
                                        CType(.FindControl("hidPurType"), HtmlInputHidden).Value = CType(RptBatch.Items(0).FindControl("CmbPurType"), HtmlSelect).Value.Trim
                                        CType(.FindControl("hidRate"), HtmlInputHidden).Value = Val(CType(RptBatch.Items(0).FindControl("txtRate"), HtmlInputText).Value.Trim)
                                        CType(.FindControl("hidAmount"), HtmlInputHidden).Value = Val(CType(RptBatch.Items(0).FindControl("txtAmount"), HtmlInputText).Value.Trim)
                                        CType(.FindControl("hidOriginalMrp"), HtmlInputHidden).Value = Val(CType(RptBatch.Items(0).FindControl("txtOriginalMRP"), HtmlInputText).Value.Trim)
                                        CType(.FindControl("hidMrp"), HtmlInputHidden).Value = Val(CType(RptBatch.Items(0).FindControl("txtMrp"), HtmlInputText).Value.Trim)
                                        CType(.FindControl("HidTaxPurPercent"), HtmlInputHidden).Value = Val(CType(RptBatch.Items(0).FindControl("hidTaxPurPercent"), HtmlInputHidden).Value.Trim)
                                        CType(.FindControl("hidMrpType"), HtmlInputHidden).Value = CType(RptBatch.Items(0).FindControl("CmbPurType"), HtmlSelect).Value.Trim
                                        CType(.FindControl("hidMrpType"), HtmlInputHidden).Value = CType(RptBatch.Items(0).FindControl("CmbMrpType"), HtmlSelect).Value.Trim
                                        ' Emptying the editor and the key marks that no row is
                                        ' open any more.
                                        RptBatch.DataSource = New DataTable
                                        RptBatch.DataBind()
                                        HidKeyEdit.Value = ""
                                        Return True
                                    End If
                                End If
                            Else
                                _genFun.RunScript(Me, "ShowError('Warning','Batch Not Found ');", True)
                                Return False
                            End If
                        End If
                    End With
                Next
            Else
                ' Reached with no row open, which also happens when save calls this while nothing
                ' is being edited.
                _genFun.RunScript(Me, "ShowError('Warning','Batch Not Found ');", True)
                Return False
            End If
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Error on batch update ');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Binds the charge types to cmbCharges, copies each row's CHC_TYPE into a data-Type attribute
    ''' of the matching option, then inserts a "--Select--" entry with value "0" at the top. The
    ''' attributes are added before the insert because options are matched to table rows by
    ''' position; inserting first would shift every type by one. It also shows the other-charges
    ''' panel and moves focus to its amount box.
    ''' </summary>
    Private Sub LoadTypes()
        Dim dtbl As DataTable
        Dim ObjPharmacyStore As PharmacyStoreBLL
        Try
            dtbl = New DataTable
            ObjPharmacyStore = New PharmacyStoreBLL
            dtbl = ObjPharmacyStore.GetCharges()
            Me.cmbCharges.DataSource = dtbl
            cmbCharges.DataTextField = "CHC_DESC"
            cmbCharges.DataValueField = "CH_CODE"
            cmbCharges.DataBind()

            Dim rowIndex As Integer
            rowIndex = 0
            For Each litm As ListItem In cmbCharges.Items
                ' A null CHC_TYPE gives an empty data-Type.
                litm.Attributes.Add("data-Type", IIf(Not IsDBNull(dtbl.Rows(rowIndex)("CHC_TYPE")), dtbl.Rows(rowIndex)("CHC_TYPE"), ""))
                rowIndex += 1
            Next
            Dim CmbITem As System.Web.UI.WebControls.ListItem
            CmbITem = New System.Web.UI.WebControls.ListItem("--Select--", "0")
            Me.cmbCharges.Items.Insert(0, CmbITem)
            DivOtherCharges.Visible = True
            txtAmount.Focus()
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Failed to load other charges ');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Opens the search popup with today as the default search date.
    ''' </summary>
    Protected Sub BtnView_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles BtnView.ServerClick
        txtSearchDate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        DivPendingList.Visible = True

    End Sub
    ''' <summary>
    ''' Empties the results and hides the search popup.
    ''' </summary>
    Protected Sub BtnCreditNoteClose_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles BtnCreditNoteClose.Click
        RptSearchList.DataSource = New DataTable
        RptSearchList.DataBind()
        DivPendingList.Visible = False
    End Sub
    ''' <summary>
    ''' Lists saved statements by date, by document number or both; at least one must be entered.
    ''' Rows whose hidCancelStatus is "Y" lose their edit button, so cancelled statements cannot be
    ''' reopened from the list.
    ''' </summary>
    Protected Sub BtnSearchList_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSearchList.ServerClick
        Dim dtbl As DataTable
        Dim psearchDate As Date
        Dim ObjPharmacyStore As PharmacyStoreBLL
        Try
            ObjPharmacyStore = New PharmacyStoreBLL
            dtbl = New DataTable
            If txtSearchDate.Value.Trim.Length <= 0 And txSearchtDocNo.Value.Trim().Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter any search criteria ');", True)
                txtSearchDate.Focus()
                Exit Sub
            Else
                If txtSearchDate.Value.Trim.Length > 0 Then
                    If _genFun.ConvertToDate(txtSearchDate.Value.Trim(), psearchDate, "dd/MM/yyyy") = False Then
                        _genFun.RunScript(Me, "ShowError('Warning','Enter valid date ');", True)
                        txtSearchDate.Focus()
                        Exit Sub
                    End If


                Else
                    ' No date entered: Nothing gives the default Date, which is passed together
                    ' with the document number text.
                    psearchDate = Nothing
                End If
                dtbl = ObjPharmacyStore.GetReturnStatementList(psearchDate, txSearchtDocNo.Value.Trim, "")
                RptSearchList.DataSource = dtbl
                RptSearchList.DataBind()

                For Each item As RepeaterItem In RptSearchList.Items
                    With item
                        If CType(.FindControl("hidCancelStatus"), HtmlInputHidden).Value.Trim = "Y" Then
                            CType(.FindControl("btnedit"), ImageButton).Visible = False
                        End If
                    End With
                Next

                ' The empty result is still bound before the warning, which clears earlier
                ' results.
                If (dtbl.Rows.Count <= 0) Then
                    _genFun.RunScript(Me, "ShowError('Warning','No data found ');", True)
                End If
            End If
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Failed to load list ');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Reopens the saved statement whose serial is the command argument: header fields come from
    ''' GetReturnStatementList and item rows from GetSavedReturnStatement. Whatever the command, the
    ''' search popup is then closed and the buttons switch to view mode, with save and pending
    ''' hidden and delete, print and cancel shown.
    ''' </summary>
    Protected Sub RptSearchList_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptSearchList.ItemCommand
        Dim DtblEditReturnStatement As DataTable
        Dim DtblSavedReturnStatement As DataTable
        Dim ObjPharmacyStore As PharmacyStoreBLL
        Dim TotalOther As Double = 0
        Dim TotalCN As Double = 0
        Try
            If e.CommandName = "Edit" Then
                ObjPharmacyStore = New PharmacyStoreBLL
                DtblEditReturnStatement = New DataTable
                DtblSavedReturnStatement = New DataTable

                ' Header columns other than those null-checked below are read as non-null.
                DtblSavedReturnStatement = ObjPharmacyStore.GetReturnStatementList(Nothing, "", e.CommandArgument)
                If DtblSavedReturnStatement.Rows.Count > 0 Then

                    DtblEditReturnStatement = ObjPharmacyStore.GetSavedReturnStatement(e.CommandArgument)
                    RptMed.DataSource = DtblEditReturnStatement
                    RptMed.DataBind()
                    txtDocNo.Value = (DtblSavedReturnStatement.Rows(0)("cR_NO"))
                    txtSupplier.Value = DtblSavedReturnStatement.Rows(0)("SUC_NAME")
                    txtDate.Value = New GenFunction().GetDateString(DtblSavedReturnStatement.Rows(0)("cRD_DATE"), "dd/MM/yyyy")
                    txtRefNo.Value = DtblSavedReturnStatement.Rows(0)("CRC_BILLNO")
                    txtRefDate.Value = New GenFunction().GetDateString(DtblSavedReturnStatement.Rows(0)("CRD_BILLDT"), "dd/MM/yyyy")
                    hidOtherChargesType.Value = IIf(IsDBNull(DtblSavedReturnStatement.Rows(0)("Chc_Type")), "", DtblSavedReturnStatement.Rows(0)("Chc_Type"))
                    If IsDBNull(DtblSavedReturnStatement.Rows(0)("CRN_OTHERMOUNT")) Then
                        txtOtherAMount.Value = 0
                    Else
                        txtOtherAMount.Value = DtblSavedReturnStatement.Rows(0)("CRN_OTHERMOUNT")
                    End If
                    txtCNAmount.Value = DtblSavedReturnStatement.Rows(0)("CRN_CRAMT")
                    txtRejectedAmount.Value = DtblSavedReturnStatement.Rows(0)("CRN_REJAMT")
                    txtReplacedAmount.Value = DtblSavedReturnStatement.Rows(0)("CRN_REPAMT")
                    txtRemark.Value = IIf(IsDBNull(DtblSavedReturnStatement.Rows(0)("CRC_REMARKS")), "", DtblSavedReturnStatement.Rows(0)("CRC_REMARKS"))

                    ' The net amount starts from the replaced amount, not the credit-note amount;
                    ' type "A" adds the other amount and anything else subtracts it, e.g. 500 and
                    ' 50 give 550 for "A" and 450 otherwise.
                    TotalCN = Val(DtblSavedReturnStatement.Rows(0)("CRN_REPAMT"))
                    If IsDBNull(DtblSavedReturnStatement.Rows(0)("CRN_OTHERMOUNT")) Then
                        TotalOther = 0
                    Else
                        TotalOther = Val(DtblSavedReturnStatement.Rows(0)("CRN_OTHERMOUNT"))
                    End If
                    If hidOtherChargesType.Value = "A" Then
                        txtNetAmount.Value = TotalCN + TotalOther
                    Else
                        txtNetAmount.Value = TotalCN - TotalOther
                    End If

                    hidSupplier.Value = DtblSavedReturnStatement.Rows(0)("SU_CODE")
                    ' Delete and print use this serial.
                    hidCrcSlno.Value = e.CommandArgument
                    ' Other charges and batch edits are not offered for a reopened statement.
                    BtnOtherCharges.Visible = False
                    BtnAddBatch.Visible = False

                End If

            End If

            RptSearchList.DataSource = New DataTable
            RptSearchList.DataBind()
            txSearchtDocNo.Value = ""
            DivPendingList.Visible = False
            btnSave.Visible = False
            BtnDelete.Visible = True
            btnPrint.Visible = True
            BtnCancel.Visible = True
            btnPending.Visible = False
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Failed to edit ');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns to new-entry mode; Clear does not rebind the charges list, so LoadTypes follows it.
    ''' </summary>
    Protected Sub BtnCancel_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.ServerClick
        Clear()
        LoadTypes()
    End Sub
    ''' <summary>
    ''' Deletes the statement in hidCrcSlno, which holds a serial after a statement is reopened from
    ''' the search list; success shows a message and clears the form, failure leaves the statement
    ''' loaded.
    ''' </summary>
    Protected Sub btnTempDelete_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnTempDelete.ServerClick
        Try
            If hidCrcSlno.Value.Trim().Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Item not found for delete ');", True)
                Exit Sub
            Else
                Dim blndeleted As Boolean
                blndeleted = False
                Dim ObjPharmacyStore As New PharmacyStoreBLL
                blndeleted = ObjPharmacyStore.DeleteReturnStatement(hidCrcSlno.Value.Trim())
                If blndeleted Then
                    _genFun.RunScript(Me, "ShowError('Info','Data deleted ');", True)
                    Clear()
                Else
                    _genFun.RunScript(Me, "ShowError('Error','Failed to delete ');", True)
                End If

            End If
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Failed to delete ');", True)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl & "", ex, "", "")
            Exit Sub
        End Try
    End Sub
End Class
