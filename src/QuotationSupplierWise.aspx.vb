Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Globalization
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

Partial Class PharmacyStore_QuotationSupplierWise
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' Shared helper for this page instance, used for the session check, running client script
    ''' (ShowError, focus, recalculation) and writing the log file. The shared web method cannot
    ''' reach it and creates its own.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Runs setup only on the first GET. On postbacks nothing here runs, and the page depends on
    ''' ViewState and hidden fields that this first pass seeded: the quantity decimals and tax basis
    ''' for client script, edit or new mode, the supplier-based item flag and the cached rights.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' CheckSession runs on every request, postbacks included, before any Session value is read
        ' below.
        _genFun.CheckSession()
        If Me.Page.IsPostBack = False Then
            ' Both dates use the fixed dd/MM/yyyy pattern with the invariant culture, the same
            ' pattern SaveFunction hands to ConvertToDate. A value shown here can therefore be
            ' parsed back unchanged whatever the server culture is.
            txtDtae.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtExpiryDate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            Dim dtStoreParams As Data.DataTable
            dtStoreParams = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
            If IsNothing(dtStoreParams) = False And dtStoreParams.Rows.Count > 0 Then
                ' Only the first parameter row is read. If there is no row, hdnQtyDecimal keeps
                ' its markup value.
                hdnQtyDecimal.Value = dtStoreParams.Rows(0)("PSN_GRNQTYDECIMAL")
            End If
            Dim dtStrParms As Data.DataTable
            dtStrParms = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
            ViewState("params") = dtStrParms
            Dim dtStorePar As Data.DataTable
            dtStorePar = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
            If dtStorePar.Rows.Count > 0 Then
                ' The purchase-tax flag becomes a one-letter basis for client script: "Y" gives
                ' "M" and any other value gives "P". For example, PSN_PURCHTAXMRPWISE = "N" sets
                ' hidTaxBasedOn to "P". With no parameter row the hidden field is left untouched.
                If dtStorePar.Rows(0)("PSN_PURCHTAXMRPWISE") = "Y" Then
                    hidTaxBasedOn.Value = "M"
                Else
                    hidTaxBasedOn.Value = "P"
                End If
            End If
            ' The mode depends on whether the QutSlno key is present, not on its value. Any
            ' request carrying the key goes through LoadQutation, and a request without it starts
            ' a blank quotation with a freshly issued number.
            If Not IsNothing(Request("QutSlno")) Then
                hidQuotationSlno.Value = Request("QutSlno")
                LoadQutation(Request("QutSlno"))
            Else
                hidQuotationSlno.Value = ""
                LoadnewQutation()
            End If
            Dim dtSup As Data.DataTable
            dtSup = New PharmacyStoreBLL().GetPurchaseOrderParameters(Session("StoreCounter"), Session("HoCode"))
            If dtSup.Rows.Count > 0 Then
                ' Both "Y" and "S" in PSC_SUPP_ITEM turn on supplier-based item selection for the
                ' client. Every other value turns it off, and an empty parameter table leaves the
                ' field as the markup set it.
                If dtSup.Rows(0)("PSC_SUPP_ITEM") = "Y" Or dtSup.Rows(0)("PSC_SUPP_ITEM") = "S" Then
                    HidSupplierBasedItem.Value = "Y"
                Else
                    HidSupplierBasedItem.Value = "N"
                End If
            End If
            ' Runs last, so the delete-button visibility decided by rights wins over anything
            ' LoadQutation or LoadnewQutation set just before.
            LoadRights()
        End If
    End Sub
    ''' <summary>
    ''' Reads the user's menu rights for the "PS"/"S" menu set and caches the table in
    ''' ViewState("Rights"). LoadQutation and SaveFunction select ALLOW_EDIT_QUOTATION from this
    ''' cache, so it must be refreshed before those checks. The delete button is shown only when an
    ''' ALLOW_DELETE_QUOTATION row exists.
    ''' </summary>
    Private Sub LoadRights()
        Dim menuDtl As Data.DataTable
        Dim menuLogic As New MenuBLL()
        menuDtl = menuLogic.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "PS", "S", "")
        ViewState("Rights") = menuDtl
        ' A plain row-filter match on the unique menu id. One or more matching rows counts as
        ' having the right.
        If CType(ViewState("Rights"), Data.DataTable).Select("CMENU_UNIQUEID='ALLOW_DELETE_QUOTATION'").Count > 0 Then
            BtnDeleteQuo.Visible = True
        Else
            BtnDeleteQuo.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Serves every autocomplete on the page. The posted Type picks a lookup, and the rows come
    ''' back as an HTML list fragment whose links call a client function with the chosen values. An
    ''' unrecognised Type returns an empty string. Any exception is logged and returns the fixed
    ''' text "Initializing Error" in place of HTML.
    ''' </summary>
    <WebMethod> _
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String
        Dim labDetl As Data.DataTable
        Dim sb As New StringBuilder
        Dim retVal = ""
        Try
            ' Len of a missing session value is 0, so an absent or empty UserCode is reported as
            ' an expired session inside the same list markup the client already displays.
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                sb.AppendLine("<Ul>")
                sb.AppendLine("<li><a><span style='color:red'>Session Expired</span></a><li>")
                sb.AppendLine("</Ul>")
                retVal = sb.ToString()
                Return retVal
            End If

            ' Reading a missing key from the Dictionary throws, so a request without Type (or, in
            ' the branches below, without sFilter) lands in the catch block and returns the error
            ' text.
            If paramData.Item("Type") = "Supplier" Then
                labDetl = New PharmacyStoreBLL().GetSupplier(Trim(HttpContext.Current.Session("StoreCounter")), paramData.Item("sFilter"), "")
                If labDetl.Rows.Count > 0 Then
                    sb.AppendLine("<Ul style='white-space: nowrap;'>")
                    Dim i As Integer = 0
                    For Each dr As Data.DataRow In labDetl.Rows
                        ' The check comes before the row is appended, so rows with i from 0 to 50
                        ' are written and the supplier list holds at most 51 entries. For example,
                        ' with 80 matches the loop appends 51 and exits when i reaches 51.
                        If i > 50 Then Exit For
                        ' The supplier name is converted to proper case once for the click
                        ' argument and once for the display. JsArg makes each value fit inside the
                        ' single-quoted JavaScript call in the double-quoted onclick attribute,
                        ' and HighlightMatch marks the typed filter in the visible text.
                        sb.AppendLine("<li><a href='javascript:void(0)' onclick=""javascript:InsertSupplier('" + JsArg(StrConv(dr("SUC_NAME"), VbStrConv.ProperCase)) + "','" & JsArg(dr("SU_CODE")) & "');"">" & HighlightMatch(StrConv(dr("SUC_NAME"), VbStrConv.ProperCase), paramData.Item("sFilter")) + "</a></li>")
                        i = i + 1
                    Next
                    sb.AppendLine("</Ul>")
                Else
                    sb.AppendLine("<Ul>")
                    sb.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                    sb.AppendLine("</Ul>")
                End If
            ElseIf paramData.Item("Type") = "SupplierTermsConditions" Then
                ' Without a SupCode key the branch returns an empty string. Only the first row's
                ' SUC_TERMS is used. It is HTML-encoded first and then its Environment.NewLine
                ' pairs are turned into <br/>, so the line breaks survive as markup while the text
                ' itself stays literal.
                If paramData.ContainsKey("SupCode") Then
                    labDetl = New PharmacyStoreBLL().GetSupplierTermslist(paramData.Item("SupCode").ToString)
                    If labDetl.Rows.Count > 0 Then
                        sb.AppendLine(HttpUtility.HtmlEncode(labDetl.Rows(0)("SUC_TERMS").ToString()).Replace(Environment.NewLine, "<br/>"))
                    End If
                End If
            ElseIf paramData.Item("Type") = "Manufacturer" Then
                ' Unlike the supplier branch, the manufacturer list has no row cap. Every matching
                ' row is written.
                labDetl = New PharmacyStoreBLL().GetManufacturer(paramData.Item("sFilter"))
                If labDetl.Rows.Count > 0 Then
                    sb.AppendLine("<Ul style='white-space: nowrap;'>")
                    For Each dr As Data.DataRow In labDetl.Rows
                        sb.AppendLine("<li><a href='javascript:void(0)' onclick=""javascript:InsertManufacturer('" + JsArg(StrConv(dr("MFC_DESC"), VbStrConv.ProperCase)) + "','" & JsArg(dr("MF_CODE")) & "');"">" & HighlightMatch(StrConv(dr("MFC_DESC"), VbStrConv.ProperCase), paramData.Item("sFilter")) + "</a></li>")
                    Next
                    sb.AppendLine("</Ul>")
                Else
                    sb.AppendLine("<Ul>")
                    sb.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                    sb.AppendLine("</Ul>")
                End If
            ElseIf paramData.Item("Type") = "ItemName" Then
                Dim suCode As String = ""
                ' The SupCode key must still be present, because the Dictionary indexer throws on
                ' a missing key. Only a present key holding Nothing leaves suCode empty, which
                ' GetMedicine receives as no supplier restriction.
                If Not IsNothing(paramData.Item("SupCode")) Then
                    suCode = paramData.Item("SupCode").ToString
                End If

                Dim _PharmacyStoreBLL = New PharmacyStoreBLL()
                Dim drugFilter As String = ""
                ' The filter is passed to GetMedicine as a ready-made SQL condition. The typed
                ' text is upper-cased, each single quote is doubled, and the text is wrapped in %
                ' for a contains-match. For example, "o'ne" becomes " MEDDESC.ITC_DESC like
                ' '%O''NE%'".
                drugFilter = " MEDDESC.ITC_DESC like '%" & paramData.Item("sFilter").ToUpper().Replace("'", "''") & "%'"
                labDetl = _PharmacyStoreBLL.GetMedicine(HttpContext.Current.Session("StoreCounter"), drugFilter, suCode, "", "", "")
                ' The list tags are written only when rows exist, and the loop writes nothing for
                ' zero rows. An empty item search therefore returns an empty string rather than
                ' the "No Data Found" entry the other branches use.
                If labDetl.Rows.Count > 0 And IsNothing(labDetl) = False Then
                    sb.AppendLine("<Ul>")
                End If
                For Each dr As Data.DataRow In labDetl.Rows
                    ' SelectMedicine receives 21 positional arguments in this exact order, ending
                    ' with the manufacturer code. IT_CODE and MC_CODE are URL-encoded before the
                    ' JavaScript escaping, so the client receives them URL-encoded. Reordering or
                    ' adding a value here must be matched in the client function's parameter list.
                    sb.AppendLine("<li><a style=""width:60%; float:left"" href='javascript:void(0)' onclick=""javascript:SelectMedicine('" + JsArg(dr("ITC_DESC")) & "','" & JsArg(HttpContext.Current.Server.UrlEncode(dr("IT_CODE"))) & "', '" & JsArg(dr("ITC_ALIAS")) & "', '" & JsArg(dr("MCC_ALIAS")) & "','" & JsArg(HttpContext.Current.Server.UrlEncode(dr("MC_CODE"))) & "','" & JsArg(dr("ITN_QOH")) & "','" & JsArg(dr("itc_purtype")) & "','" & JsArg(dr("itn_lprate")) & "','" & JsArg(dr("ITN_ORIGINALMRP")) & "','" & JsArg(dr("UNC_ALIAS")) & "','" & JsArg(dr("UN_CODE")) & "','" & JsArg(dr("MFC_DESC")) & "' ,'" & JsArg(dr("itc_fretype")) & "','" & JsArg(dr("MCC_STOCKABLE")) & "','" & JsArg(dr("MCC_BATCHRQD")) & "','" & JsArg(dr("ITC_MRPTYPE")) & "','" & JsArg(dr("ITC_PURTYPE")) & "','" & JsArg(dr("ITC_FRETYPE")) & "','" & JsArg(dr("ITN_MRP")) & "','" & JsArg(dr("ITN_LPRATE")) & "','" & JsArg(dr("mf_code")) & "' );"">" & HighlightMatch(dr("ITC_DESC").ToString(), paramData.Item("sFilter")) & "</a><i>" & HttpUtility.HtmlEncode(dr("MCC_ALIAS").ToString()) & "</i><div class=""Clear""></div> </li>")

                Next
                If labDetl.Rows.Count > 0 Then
                    sb.AppendLine("</Ul>")
                End If
            ElseIf paramData.Item("Type") = "ItemCode" Then
                ' The item-code search matches ITC_ALIAS through IndentPreparationBLL rather than
                ' PharmacyStoreBLL. It reads SupCode without a guard, so a missing key throws and
                ' is reported as "Initializing Error".
                Dim inPrepBLL = New IndentPreparationBLL()
                Dim drugFilter As String = ""
                drugFilter = " MEDDESC.ITC_ALIAS like '%" & paramData.Item("sFilter").ToUpper().Replace("'", "''") & "%'"
                Dim supCode As String = ""
                supCode = paramData.Item("SupCode").ToString
                labDetl = inPrepBLL.GetMedicine(HttpContext.Current.Session("StoreCounter"), drugFilter, supCode, "", "", "")

                If labDetl.Rows.Count > 0 And IsNothing(labDetl) = False Then
                    sb.AppendLine("<Ul>")
                End If
                For Each dr As Data.DataRow In labDetl.Rows
                    ' SelectMedicineCode receives 20 arguments: the same order as the item-name
                    ' branch but without the trailing manufacturer code. The highlight runs on the
                    ' alias, and the quantity on hand is shown floated to the right of each entry.
                    sb.AppendLine("<li><a style=""width:60%; float:left"" href='javascript:void(0)' onclick=""javascript:SelectMedicineCode('" + JsArg(dr("ITC_DESC")) & "','" & JsArg(HttpContext.Current.Server.UrlEncode(dr("IT_CODE"))) & "', '" & JsArg(dr("ITC_ALIAS")) & "', '" & JsArg(dr("MCC_ALIAS")) & "','" & JsArg(HttpContext.Current.Server.UrlEncode(dr("MC_CODE"))) & "','" & JsArg(dr("ITN_QOH")) & "','" & JsArg(dr("itc_purtype")) & "','" & JsArg(dr("itn_lprate")) & "','" & JsArg(dr("ITN_ORIGINALMRP")) & "','" & JsArg(dr("UNC_ALIAS")) & "','" & JsArg(dr("UN_CODE")) & "','" & JsArg(dr("MFC_DESC")) & "' ,'" & JsArg(dr("itc_fretype")) & "','" & JsArg(dr("MCC_STOCKABLE")) & "','" & JsArg(dr("MCC_BATCHRQD")) & "','" & JsArg(dr("ITC_MRPTYPE")) & "','" & JsArg(dr("ITC_PURTYPE")) & "','" & JsArg(dr("ITC_FRETYPE")) & "','" & JsArg(dr("ITN_MRP")) & "','" & JsArg(dr("ITN_LPRATE")) & "' );"">" & HighlightMatch(dr("ITC_ALIAS").ToString(), paramData.Item("sFilter")) & "</a><i>" & HttpUtility.HtmlEncode(dr("MCC_ALIAS").ToString()) & "</i> <i style=""padding-left:10px; float:right""> " & HttpUtility.HtmlEncode(dr("ITN_QOH").ToString()) & "</i><div class=""Clear""></div> </li>")
                Next
                If labDetl.Rows.Count > 0 Then
                    sb.AppendLine("</Ul>")
                End If
            ElseIf paramData.Item("Type") = "Taxes" Then
                ' The taxes lookup passes CtrlId back to InsertTaxes, so the client knows which
                ' row's tax field to fill. The purchase, MRP and sale percentages and the
                ' free-quantity tax flag travel with each entry.
                labDetl = New PharmacyStoreBLL().GetTaxes(paramData.Item("sFilter"))
                If labDetl.Rows.Count > 0 Then
                    sb.AppendLine("<Ul style='white-space: nowrap;'>")
                    For Each dr As Data.DataRow In labDetl.Rows
                        ' The title attribute keeps the full description while the link text is
                        ' shortened. A description longer than 15 characters shows its first 12
                        ' plus "...". For example, "CENTRAL SALES TAX 5%" (20 characters) shows
                        ' "Central Sale...", so a filter matching past the 12th character is not
                        ' highlighted.
                        sb.AppendLine("<li title='" + HttpUtility.HtmlEncode(StrConv(dr("TXC_DESC"), VbStrConv.ProperCase)) & "'><a href='javascript:void(0)' onclick=""javascript:InsertTaxes('" + JsArg(StrConv(dr("TXC_DESC"), VbStrConv.ProperCase)) + "','" & JsArg(dr("TX_CODE")) & "','" & JsArg(paramData.Item("CtrlId")) & "','" & JsArg(dr("TXN_PURPER")) & "','" & JsArg(dr("TXN_MRPPER")) & "','" & JsArg(dr("TXC_FREEQTYTAX")) & "','" & JsArg(dr("TXN_SALPER")) & "');"">" & HighlightMatch(CStr(IIf(Len(dr("TXC_DESC")) > 15, Left(StrConv(Trim(dr("TXC_DESC")), VbStrConv.ProperCase), 12) & "...", StrConv(Trim(dr("TXC_DESC")), VbStrConv.ProperCase))), paramData.Item("sFilter")) + "</a></li>")
                    Next
                    sb.AppendLine("</Ul>")
                Else
                    sb.AppendLine("<Ul>")
                    sb.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                    sb.AppendLine("</Ul>")
                End If
            End If
            retVal = sb.ToString()
        Catch ex As Exception
            ' A shared method has no page instance, so it creates its own GenFunction to write the
            ' log.
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            retVal = "Initializing Error"
        End Try

        Return retVal
    End Function
    Private Shared Function JsArg(ByVal value As Object) As String
        Return HttpUtility.HtmlEncode(HttpUtility.JavaScriptStringEncode(Convert.ToString(value)))
    End Function
    ''' <summary>
    ''' Returns display-ready HTML for a list entry. Each case-insensitive occurrence of the filter
    ''' is wrapped in a red span, and the text before, between and after the matches is
    ''' HTML-encoded. Regex.Escape makes the filter match literally, so characters such as "." or
    ''' "(" are not treated as patterns.
    ''' </summary>
    Private Shared Function HighlightMatch(ByVal text As String, ByVal filter As String) As String
        If String.IsNullOrEmpty(text) Then Return ""
        If String.IsNullOrEmpty(filter) Then Return HttpUtility.HtmlEncode(text)
        Dim sbOut As New StringBuilder
        Dim pos As Integer = 0
        For Each m As Match In Regex.Matches(text, Regex.Escape(filter), RegexOptions.IgnoreCase)
            sbOut.Append(HttpUtility.HtmlEncode(text.Substring(pos, m.Index - pos)))
            sbOut.Append("<span style='color:red'>").Append(HttpUtility.HtmlEncode(m.Value)).Append("</span>")
            pos = m.Index + m.Length
        Next
        ' Appends whatever follows the last match, or the whole text when nothing matched.
        sbOut.Append(HttpUtility.HtmlEncode(text.Substring(pos)))
        Return sbOut.ToString()
    End Function
    ''' <summary>
    ''' Fills the form from a saved quotation: header fields from GetQutationMaster, lines from
    ''' getQutationDetail bound to the repeater. If the master has no row, the form keeps its
    ''' previous values. A cancelled quotation is shown read-only, with save, delete and print
    ''' disabled and a warning. Errors are logged and reported as a loading error.
    ''' </summary>
    Private Sub LoadQutation(ByVal QtNo As String)
        Try
            Dim _PharmacyStoreBLL As New PharmacyStoreBLL()
            Dim _QutMaster As Data.DataTable
            Dim _QutDetl As Data.DataTable
            hidQuotationSlno.Value = QtNo.Trim
            _QutMaster = _PharmacyStoreBLL.GetQutationMaster(QtNo)
            If _QutMaster.Rows.Count > 0 Then
                ' This visibility is provisional, because LoadRights at the end of the method
                ' resets it from the user's delete right.
                BtnDeleteQuo.Visible = True
                If _QutMaster.Rows(0)("QUC_CANCEL") = "Y" Then
                    btnSave.Disabled = True
                    BtnDeleteQuo.Disabled = True
                    BTNprint.Disabled = True
                    _genFun.RunScript(Me, "ShowError('Warning','Quotation already cancelled ');", True)
                Else
                    BTNprint.Disabled = False
                    BtnDeleteQuo.Disabled = False
                End If
                txtQuotationNo.Value = _QutMaster.Rows(0)("QU_NO")
                ' Dates are written back in dd/MM/yyyy to match the pattern SaveFunction parses.
                ' The expiry date is replaced only when the stored value is not DBNull, so
                ' otherwise the field keeps what it had.
                txtDtae.Value = New GenFunction().GetDateString(_QutMaster.Rows(0)("QUD_DATE"), "dd/MM/yyyy")
                If IsDBNull(_QutMaster.Rows(0)("SUC_NAME")) = False Then
                    txtSupplier.Value = _QutMaster.Rows(0)("SUC_NAME")
                End If
                If IsDBNull(_QutMaster.Rows(0)("SU_CODE")) = False Then
                    hidSupplier.Value = _QutMaster.Rows(0)("SU_CODE")
                End If
                cmbQutationType.Value = _QutMaster.Rows(0)("QUC_TYPE")
                If IsDBNull(_QutMaster.Rows(0)("QUC_DESC")) = False Then
                    txtRepresentative.Value = _QutMaster.Rows(0)("QUC_DESC").ToString.Trim()
                End If
                If IsDBNull(_QutMaster.Rows(0)("QUD_EXPIRY")) = False Then
                    txtExpiryDate.Value = New GenFunction().GetDateString(_QutMaster.Rows(0)("QUD_EXPIRY"), "dd/MM/yyyy")
                End If
                ' Rights are reloaded before the edit check so the ViewState cache is current.
                ' Only existing quotations hide the save button for users without
                ' ALLOW_EDIT_QUOTATION, because LoadnewQutation always shows it.
                LoadRights()
                If CType(ViewState("Rights"), Data.DataTable).Select("CMENU_UNIQUEID='ALLOW_EDIT_QUOTATION'").Count > 0 Then
                    btnSave.Visible = True
                Else
                    btnSave.Visible = False
                End If
                _QutDetl = _PharmacyStoreBLL.getQutationDetail(QtNo)
                ' The detail table is bound directly. Its column names are the ones the repeater
                ' items read back through their bound fields, the same set the two hand-built
                ' tables in this page define.
                RptQuotationItems.DataSource = _QutDetl
                RptQuotationItems.DataBind()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Error on loading');", True)
        End Try
        ' Runs after the try block even when loading failed, so the delete button's visibility
        ' always ends up matching the user's delete right.
        LoadRights()
    End Sub
    ''' <summary>
    ''' Resets the page to an empty quotation. An empty table with the repeater's column names is
    ''' bound so the entry row renders with no lines, and the next quotation number is fetched.
    ''' Dates are set to today, the header fields, hidden ids and reason boxes are cleared, and both
    ''' dialogs are hidden. Save stays enabled while delete and print are disabled.
    ''' </summary>
    Private Sub LoadnewQutation()
        Dim dtQutDetl As New Data.DataTable
        dtQutDetl.Columns.Add("Slno")
        dtQutDetl.Columns.Add("ITC_DESC")
        dtQutDetl.Columns.Add("IT_CODE")
        dtQutDetl.Columns.Add("MFC_DESC")
        dtQutDetl.Columns.Add("MF_CODE")
        dtQutDetl.Columns.Add("MCC_ALIAS")
        dtQutDetl.Columns.Add("MC_CODE")
        dtQutDetl.Columns.Add("QUN_QTY")
        dtQutDetl.Columns.Add("QUN_FREEQTY")
        dtQutDetl.Columns.Add("QUN_RATE")
        dtQutDetl.Columns.Add("TXC_DESC")
        dtQutDetl.Columns.Add("TX_CODE")
        dtQutDetl.Columns.Add("QUN_DISPER")
        dtQutDetl.Columns.Add("DiscAmount")
        dtQutDetl.Columns.Add("SAVED")
        dtQutDetl.Columns.Add("REMOVED")
        dtQutDetl.Columns.Add("PreItCode")
        dtQutDetl.Columns.Add("TXC_FREEQTYTAX")
        dtQutDetl.Columns.Add("TXN_PURPER")
        dtQutDetl.Columns.Add("TXN_MRPPER")
        dtQutDetl.Columns.Add("QUC_TAXONMRP")
        dtQutDetl.Columns.Add("QUN_TAXAMT")
        dtQutDetl.Columns.Add("QUN_MRP")
        RptQuotationItems.DataSource = dtQutDetl
        RptQuotationItems.DataBind()
        ' The entry row is taken as the first child of the repeater's last control. DataBind
        ' rebuilds that row, so both selects are set back to their third option (index 2) after
        ' every bind, here and in each ItemCommand branch.
        Dim cmbQtyType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbQtyType")
        cmbQtyType.SelectedIndex = 2
        Dim cmbFreeType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbFreeType")
        cmbFreeType.SelectedIndex = 2
        Dim strQutNo As String = ""
        ' The number is only shown. SaveFunction sends whatever txtQuotationNo holds as QuNo.
        strQutNo = New PharmacyStoreBLL().GetQuotationNo(Session("StoreCounter"))
        txtQuotationNo.Value = strQutNo.Trim
        txtDtae.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtExpiryDate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        btnSave.Disabled = False
        BtnDeleteQuo.Disabled = True
        txtDeleteReason.Value = ""
        txtReason.Value = ""
        txtRepresentative.Value = ""
        txtSupplier.Value = ""
        hidQuotationSlno.Value = ""
        hidSupplier.Value = ""
        BTNprint.Disabled = True
        DivDelete.Visible = False
        DivReasonDialog.Visible = False
        btnSave.Visible = True
    End Sub
    ''' <summary>
    ''' Keeps no server-side copy of the lines. Each command rebuilds a DataTable from the posted
    ''' values of every repeater item and the entry row, changes it, and rebinds. AddRow appends or
    ''' updates a line, DeleteRow drops or flags one, EditRow copies a line into the entry row, and
    ''' ClearTxt blanks the entry row. Flagged lines stay in the table with Removed = 1 so the save
    ''' can still send them.
    ''' </summary>
    Protected Sub RptQuotationItems_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptQuotationItems.ItemCommand
        Try
            Dim PharmacyStoreBLL As New PharmacyStoreBLL()
            Dim LineCount As Integer = 0
            Dim _StoreParameterDto As StoreParameterDto
            ' These store parameters set the displayed precision. HON_INVENTORYDECIMAL is used for
            ' rate, MRP and tax amount, and PSN_GRNQTYDECIMAL for quantities copied by EditRow.
            _StoreParameterDto = PharmacyStoreBLL.LoadCommonParameters(Session("StoreCounter"), Session("HoCode"))
            Dim dtQutDetl As Data.DataTable
            ' Column names here must stay in step with LoadnewQutation and with what
            ' getQutationDetail returns, since all three feed the same repeater. QtyType and
            ' FreeType are added here so rebuilt rows can carry each line's select choices.
            dtQutDetl = New Data.DataTable
            dtQutDetl.Columns.Add("Slno")
            dtQutDetl.Columns.Add("ITC_DESC")
            dtQutDetl.Columns.Add("IT_CODE")
            dtQutDetl.Columns.Add("MFC_DESC")
            dtQutDetl.Columns.Add("MF_CODE")
            dtQutDetl.Columns.Add("MCC_ALIAS")
            dtQutDetl.Columns.Add("MC_CODE")
            dtQutDetl.Columns.Add("QUN_QTY")
            dtQutDetl.Columns.Add("QUN_FREEQTY")
            dtQutDetl.Columns.Add("QUN_RATE")
            dtQutDetl.Columns.Add("TXC_DESC")
            dtQutDetl.Columns.Add("TX_CODE")
            dtQutDetl.Columns.Add("QUN_DISPER")
            dtQutDetl.Columns.Add("DiscAmount")
            dtQutDetl.Columns.Add("SAVED")
            dtQutDetl.Columns.Add("REMOVED")
            dtQutDetl.Columns.Add("PreItCode")
            dtQutDetl.Columns.Add("TXN_PURPER")
            dtQutDetl.Columns.Add("TXN_MRPPER")
            dtQutDetl.Columns.Add("QUC_TAXONMRP")
            dtQutDetl.Columns.Add("QUN_TAXAMT")
            dtQutDetl.Columns.Add("TXC_FREEQTYTAX")
            dtQutDetl.Columns.Add("QtyType")
            dtQutDetl.Columns.Add("FreeType")
            dtQutDetl.Columns.Add("QUN_MRP")
            Dim dr As Data.DataRow
            Select Case e.CommandName
                Case "AddRow"
                    With RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0)
                        ' The entry row is validated in order: item name and hidden item code both
                        ' present (a name typed without picking from the list leaves the code
                        ' empty), quantity above zero, rate above zero, and MRP not below rate
                        ' unless a discount percent is given. Val reads only a leading number, so
                        ' "abc" gives 0 and fails.
                        If CType(.FindControl("txtItemName"), HtmlControls.HtmlInputText).Value.Trim.Length <= 0 _
                            Or CType(.FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value.Trim.Length <= 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Item cannot be blank ');", True)
                            CType(.FindControl("txtItemName"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        ElseIf CDec(Val(CType(.FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value.Trim)) <= 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Quantity should be greater than zero ');", True)
                            CType(.FindControl("txtQuantity"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        ElseIf CDec(Val(CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Value.Trim)) <= 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Rate should be greater than zero ');", True)
                            CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        ElseIf (CDec(Val(CType(.FindControl("txtMrp"), HtmlControls.HtmlInputText).Value.Trim)) < CDec(Val(CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Value.Trim))) And Val(CType(.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value.Trim) = 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','MRP should be greater than Purchase rate ');", True)
                            CType(.FindControl("txtMrp"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End With

                    ' Each existing line is copied from its posted controls. Line items use
                    ' different control ids from the entry row: txtmanufname, txtMedCatName,
                    ' txtfreeQuantity, txtrate, txtTaxName and txtDiscAmount, where the entry row
                    ' uses txtmanufacturer, txtmedCategory, txtFreeQty, txtRate, txtTax and
                    ' txtDiscountAmount.
                    With RptQuotationItems
                        dtQutDetl.Clear()
                        For i As Integer = 0 To .Items.Count - 1
                            dr = dtQutDetl.NewRow()
                            dr("Slno") = CType(.Items(i).FindControl("hdnslno"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("ITC_DESC") = CType(.Items(i).FindControl("txtItemName"), HtmlControls.HtmlInputText).Value.Trim
                            dr("IT_CODE") = CType(.Items(i).FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("PreItCode") = CType(.Items(i).FindControl("hidPreItCode"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("MFC_DESC") = CType(.Items(i).FindControl("txtmanufname"), HtmlControls.HtmlInputText).Value.Trim
                            dr("MF_CODE") = CType(.Items(i).FindControl("hidmanufCode"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("MCC_ALIAS") = CType(.Items(i).FindControl("txtMedCatName"), HtmlControls.HtmlInputText).Value.Trim
                            dr("MC_CODE") = CType(.Items(i).FindControl("hidmedCatCode"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("QUN_QTY") = Val(CType(.Items(i).FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value.Trim)
                            dr("QUN_FREEQTY") = Val(CType(.Items(i).FindControl("txtfreeQuantity"), HtmlControls.HtmlInputText).Value.Trim)
                            dr("QUN_RATE") = Val(CType(.Items(i).FindControl("txtrate"), HtmlControls.HtmlInputText).Value.Trim)
                            dr("TXC_DESC") = CType(.Items(i).FindControl("txtTaxName"), HtmlControls.HtmlInputText).Value.Trim
                            dr("TX_CODE") = CType(.Items(i).FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("QUN_DISPER") = Val(CType(.Items(i).FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value.Trim)
                            dr("DiscAmount") = Val(CType(.Items(i).FindControl("txtDiscAmount"), HtmlControls.HtmlInputText).Value.Trim)
                            dr("SAVED") = CType(.Items(i).FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value.Trim()
                            dr("REMOVED") = CType(.Items(i).FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value.Trim()
                            dr("QtyType") = CType(.Items(i).FindControl("cmbQtyType"), HtmlControls.HtmlSelect).Value.Trim
                            dr("FreeType") = CType(.Items(i).FindControl("cmbFreeType"), HtmlControls.HtmlSelect).Value.Trim
                            dr("TXN_PURPER") = CType(.Items(i).FindControl("hidTaxPurPercent"), HtmlControls.HtmlInputHidden).Value.Trim()
                            dr("TXN_MRPPER") = CType(.Items(i).FindControl("hidMrpTaxPercent"), HtmlControls.HtmlInputHidden).Value.Trim()
                            dr("QUC_TAXONMRP") = CType(.Items(i).FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value.Trim()
                            dr("TXC_FREEQTYTAX") = CType(.Items(i).FindControl("hidFreeQtyTax"), HtmlControls.HtmlInputHidden).Value.Trim()
                            ' Tax amount and MRP are rounded to the inventory decimals with
                            ' FormatNumber. TriState.False turns off digit grouping, so 1234.5
                            ' becomes "1234.50", which Val can read back. Val would read
                            ' "1,234.50" as 1.
                            dr("QUN_TAXAMT") = FormatNumber(CDec(Val(CType(.Items(i).FindControl("taxAmount"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                            dr("QUN_MRP") = FormatNumber(CDec(Val(CType(.Items(i).FindControl("txtMrp"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                            dtQutDetl.Rows.Add(dr)
                        Next
                    End With
                    With RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0)
                        dr = dtQutDetl.NewRow()
                        ' Edit mode applies when hdnModeSub is "E" (set by EditRow) and the entry
                        ' row's hidslno matches an existing line's Slno. The existing row is then
                        ' reused, and LineCount = 1 stops it being appended again. Column names
                        ' are matched without regard to case, so "Saved" writes the SAVED column.
                        If Not dtQutDetl.Select("Slno='" + CType(.FindControl("hidslno"), HtmlControls.HtmlInputHidden).Value + "'").Count = 0 And hdnModeSub.Value = "E" Then
                            hdnModeSub.Value = "0"
                            LineCount = 1
                            dr = dtQutDetl.Select("Slno='" + CType(.FindControl("hidslno"), HtmlControls.HtmlInputHidden).Value + "'").FirstOrDefault()
                            dr("Saved") = Val(CType(.FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value.Trim())
                            dr("Removed") = Val(CType(.FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value.Trim())

                        ElseIf Not dtQutDetl.Select("IT_CODE='" + CType(.FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value + "'").Count = 0 And hdnModeSub.Value <> "E" Then
                            _genFun.RunScript(Me, "ShowError('Warning','Item Duplicate ');", True)
                            CType(.FindControl("txtItemName"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        Else
                            dr("Saved") = Val(CType(.FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value.Trim())
                            dr("Removed") = Val(CType(.FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value.Trim())
                        End If

                        dr("ITC_DESC") = CType(.FindControl("txtItemName"), HtmlControls.HtmlInputText).Value.Trim
                        dr("IT_CODE") = CType(.FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value.Trim
                        dr("PreItCode") = CType(.FindControl("hidPreItCode"), HtmlControls.HtmlInputHidden).Value.Trim
                        dr("MFC_DESC") = CType(.FindControl("txtmanufacturer"), HtmlControls.HtmlInputText).Value.Trim
                        dr("MF_CODE") = CType(.FindControl("hidmanufCode"), HtmlControls.HtmlInputHidden).Value.Trim
                        dr("MCC_ALIAS") = CType(.FindControl("txtmedCategory"), HtmlControls.HtmlInputText).Value.Trim
                        dr("MC_CODE") = CType(.FindControl("hidmedCatCode"), HtmlControls.HtmlInputHidden).Value.Trim
                        dr("QUN_QTY") = Val(CType(.FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value.Trim)
                        dr("QUN_FREEQTY") = Val(CType(.FindControl("txtFreeQty"), HtmlControls.HtmlInputText).Value.Trim)
                        dr("QUN_RATE") = Val(CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Value.Trim)
                        dr("MC_CODE") = CType(.FindControl("hidmedCatCode"), HtmlControls.HtmlInputHidden).Value.Trim
                        dr("QtyType") = CType(.FindControl("cmbQtyType"), HtmlControls.HtmlSelect).Value.Trim
                        dr("FreeType") = CType(.FindControl("cmbFreeType"), HtmlControls.HtmlSelect).Value.Trim
                        ' Tax details are kept only when both the visible tax name and the hidden
                        ' tax id are filled. A name typed without choosing a tax from the list
                        ' clears every tax field, including the tax amount, to empty or zero.
                        If CType(.FindControl("txtTax"), HtmlControls.HtmlInputText).Value.Trim.Length > 0 _
                                And CType(.FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value.Trim.Length > 0 Then
                            dr("TXC_DESC") = CType(.FindControl("txtTax"), HtmlControls.HtmlInputText).Value.Trim
                            dr("TX_CODE") = CType(.FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("TXN_PURPER") = CType(.FindControl("hidTaxPurPercent"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("TXN_MRPPER") = CType(.FindControl("hidMrpTaxPercent"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("QUC_TAXONMRP") = CType(.FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("TXC_FREEQTYTAX") = CType(.FindControl("hidFreeQtyTax"), HtmlControls.HtmlInputHidden).Value.Trim
                            dr("QUN_TAXAMT") = Val(CType(.FindControl("taxAmount"), HtmlControls.HtmlInputText).Value.Trim)
                        Else
                            dr("TXC_DESC") = ""
                            dr("TX_CODE") = ""
                            dr("TXN_PURPER") = 0
                            dr("TXN_MRPPER") = 0
                            dr("QUC_TAXONMRP") = 0
                            dr("TXC_FREEQTYTAX") = 0
                            dr("QUN_TAXAMT") = 0
                        End If
                        ' The discount percent is rounded to two places before the comparison, so
                        ' 100.004 passes as 100.00. Leaving here skips the rebind, and the
                        ' repeater keeps the lines as they were posted.
                        If FormatNumber(Val(CType(.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value.Trim), 2, , , TriState.False) > 100 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Discount % cannot be greater than 100 ');", True)
                            CType(.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        End If
                        dr("QUN_DISPER") = FormatNumber(Val(CType(.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value.Trim), 2, , , TriState.False)
                        dr("DiscAmount") = FormatNumber(Val(CType(.FindControl("txtDiscountAmount"), HtmlControls.HtmlInputText).Value.Trim), 2, , , TriState.False)

                        ' When the line's tax is MRP-based, MRP and rate must still be positive
                        ' after rounding to the inventory decimals. For example, a rate of 0.001
                        ' with 2 decimals passes the earlier check but rounds to 0.00 and is
                        ' refused here.
                        If CType(.FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value.Trim = "M" Then
                            If FormatNumber(CDec(Val(CType(.FindControl("txtMrp"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False) <= 0 Then
                                _genFun.RunScript(Me, "ShowError('Warning','MRP should be greater than zero ');", True)
                                CType(.FindControl("txtMrp"), HtmlControls.HtmlInputText).Focus()
                                Exit Sub
                            ElseIf FormatNumber(Val(CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Value.Trim), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False) <= 0 Then
                                _genFun.RunScript(Me, "ShowError('Warning','Rate should be greater than zero ');", True)
                                CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Focus()
                                Exit Sub
                            End If
                        End If

                        dr("QUN_MRP") = FormatNumber(CDec(Val(CType(.FindControl("txtMrp"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                        ' A reused edit row is already in the table, so only a new row is
                        ' appended.
                        If LineCount = 1 Then
                        Else
                            dtQutDetl.Rows.Add(dr)
                        End If
                    End With
                    ' After rebinding, the entry row is rebuilt empty. Its selects are reset,
                    ' focus returns to the item name, and calcdispercent runs on the client.
                    dtQutDetl.AcceptChanges()
                    RptQuotationItems.DataSource = dtQutDetl
                    RptQuotationItems.DataBind()
                    Dim cmbQtyType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbQtyType")
                    cmbQtyType.SelectedIndex = 2
                    Dim cmbFreeType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbFreeType")
                    cmbFreeType.SelectedIndex = 2
                    CType(RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("txtItemName"), HtmlControls.HtmlInputText).Focus()
                    _genFun.RunScript(Me, "calcdispercent();", True)
                ' CommandArgument carries the clicked line's slno. A line is kept when its slno
                ' differs or it is already saved (hidSaved = 1). An unsaved target is left out
                ' entirely, while a saved target stays with Removed = 1, so ItemDataBound hides it
                ' and SaveFunction still sends it.
                Case "DeleteRow"
                    With RptQuotationItems
                        dtQutDetl.Clear()
                        For i As Integer = 0 To RptQuotationItems.Items.Count - 1
                            If e.CommandArgument <> CType(.Items(i).FindControl("hdnslno"), HtmlControls.HtmlInputHidden).Value Or CType(.Items(i).FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value = 1 Then
                                dr = dtQutDetl.NewRow()
                                dr("ITC_DESC") = CType(.Items(i).FindControl("txtItemName"), HtmlControls.HtmlInputText).Value.Trim
                                dr("IT_CODE") = CType(.Items(i).FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                dr("PreItCode") = CType(.Items(i).FindControl("hidPreItCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                dr("MFC_DESC") = CType(.Items(i).FindControl("txtmanufname"), HtmlControls.HtmlInputText).Value.Trim
                                dr("MF_CODE") = CType(.Items(i).FindControl("hidmanufCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                dr("MCC_ALIAS") = CType(.Items(i).FindControl("txtMedCatName"), HtmlControls.HtmlInputText).Value.Trim
                                dr("MC_CODE") = CType(.Items(i).FindControl("hidmedCatCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                dr("QUN_QTY") = Val(CType(.Items(i).FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value.Trim)
                                dr("QUN_FREEQTY") = Val(CType(.Items(i).FindControl("txtfreeQuantity"), HtmlControls.HtmlInputText).Value.Trim)
                                dr("QUN_RATE") = Val(CType(.Items(i).FindControl("txtrate"), HtmlControls.HtmlInputText).Value.Trim)
                                dr("TXC_DESC") = CType(.Items(i).FindControl("txtTaxName"), HtmlControls.HtmlInputText).Value.Trim
                                dr("TX_CODE") = CType(.Items(i).FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value.Trim
                                dr("QUN_DISPER") = Val(CType(.Items(i).FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value.Trim)
                                dr("DiscAmount") = Val(CType(.Items(i).FindControl("txtDiscAmount"), HtmlControls.HtmlInputText).Value.Trim)
                                dr("SAVED") = CType(.Items(i).FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value.Trim()
                                dr("TXN_PURPER") = CType(.Items(i).FindControl("hidTaxPurPercent"), HtmlControls.HtmlInputHidden).Value.Trim()
                                dr("TXN_MRPPER") = CType(.Items(i).FindControl("hidMrpTaxPercent"), HtmlControls.HtmlInputHidden).Value.Trim()
                                dr("QUC_TAXONMRP") = CType(.Items(i).FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value.Trim()
                                dr("TXC_FREEQTYTAX") = CType(.Items(i).FindControl("hidFreeQtyTax"), HtmlControls.HtmlInputHidden).Value.Trim()
                                dr("QUN_TAXAMT") = FormatNumber(CDec(Val(CType(.Items(i).FindControl("taxAmount"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                                dr("QUN_MRP") = FormatNumber(CDec(Val(CType(.Items(i).FindControl("txtMrp"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                                dr("QtyType") = CType(.Items(i).FindControl("cmbQtyType"), HtmlControls.HtmlSelect).Value.Trim
                                dr("FreeType") = CType(.Items(i).FindControl("cmbFreeType"), HtmlControls.HtmlSelect).Value.Trim

                                If e.CommandArgument = CType(.Items(i).FindControl("hdnslno"), HtmlControls.HtmlInputHidden).Value Then
                                    dr("Removed") = 1
                                Else
                                    dr("Removed") = CType(.Items(i).FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value
                                End If

                                dtQutDetl.Rows.Add(dr)
                            End If
                        Next
                    End With
                    dtQutDetl.AcceptChanges()
                    With RptQuotationItems
                        .DataSource = dtQutDetl
                        .DataBind()
                        Dim cmbQtyType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbQtyType")
                        cmbQtyType.SelectedIndex = 2
                        Dim cmbFreeType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbFreeType")
                        cmbFreeType.SelectedIndex = 2
                        CType(RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("txtItemName"), HtmlControls.HtmlInputText).Focus()
                    End With
                ' Marks edit mode and copies the clicked line (e.Item) into the entry row without
                ' rebinding, so the next AddRow finds the line through hidslno and updates it in
                ' place. Quantities are formatted with the quantity decimals, rate, tax and MRP
                ' with the inventory decimals, and discounts with two places.
                Case "EditRow"
                    hdnModeSub.Value = "E"
                    dtQutDetl.Clear()
                    For i As Integer = 0 To RptQuotationItems.Items.Count - 1
                        If e.CommandArgument = CType(RptQuotationItems.Items(i).FindControl("hdnslno"), HtmlControls.HtmlInputHidden).Value Then
                            With RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0)
                                ' hidslno carries the line's slno to the AddRow match at the top
                                ' of the entry-row block.
                                CType(.FindControl("hidslno"), HtmlControls.HtmlInputHidden).Value = e.CommandArgument
                                CType(.FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("hidPreItCode"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidPreItCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("txtItemName"), HtmlControls.HtmlInputText).Value = CType(e.Item.FindControl("txtItemName"), HtmlControls.HtmlInputText).Value.Trim
                                CType(.FindControl("txtmanufacturer"), HtmlControls.HtmlInputText).Value = CType(e.Item.FindControl("txtmanufname"), HtmlControls.HtmlInputText).Value.Trim
                                CType(.FindControl("hidmanufCode"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidmanufCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("txtmedCategory"), HtmlControls.HtmlInputText).Value = CType(e.Item.FindControl("txtMedCatName"), HtmlControls.HtmlInputText).Value.Trim
                                CType(.FindControl("hidmedCatCode"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidmedCatCode"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(CType(e.Item.FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.PSN_GRNQTYDECIMAL), , , TriState.False)
                                CType(.FindControl("txtFreeQty"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(CType(e.Item.FindControl("txtfreeQuantity"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.PSN_GRNQTYDECIMAL), , , TriState.False)
                                CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(CType(e.Item.FindControl("txtrate"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                                CType(.FindControl("txtTax"), HtmlControls.HtmlInputText).Value = CType(e.Item.FindControl("txtTaxName"), HtmlControls.HtmlInputText).Value.Trim
                                CType(.FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(CType(e.Item.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value.Trim)), 2, , , TriState.False)
                                CType(.FindControl("txtDiscountAmount"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(CType(e.Item.FindControl("txtDiscAmount"), HtmlControls.HtmlInputText).Value.Trim)), 2, , , TriState.False)
                                CType(.FindControl("hidTaxPurPercent"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidTaxPurPercent"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("hidMrpTaxPercent"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidMrpTaxPercent"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("hidFreeQtyTax"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidFreeQtyTax"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("taxAmount"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(CType(e.Item.FindControl("taxAmount"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                                CType(.FindControl("txtMrp"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(CType(e.Item.FindControl("txtMrp"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                                CType(.FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value = CType(e.Item.FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value.Trim
                                CType(.FindControl("cmbQtyType"), HtmlControls.HtmlSelect).Value = CType(e.Item.FindControl("cmbQtyType"), HtmlControls.HtmlSelect).Value.Trim
                                CType(.FindControl("cmbFreeType"), HtmlControls.HtmlSelect).Value = CType(e.Item.FindControl("cmbFreeType"), HtmlControls.HtmlSelect).Value.Trim
                            End With
                        End If
                    Next
                ' Blanks the entry row. Text fields become empty, numeric fields become 0, and tax
                ' amount and MRP become zero formatted to the inventory decimals. hidslno is
                ' cleared, so the next AddRow no longer matches the line that was being edited.
                Case "ClearTxt"
                    With RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0)
                        CType(.FindControl("hidslno"), HtmlControls.HtmlInputHidden).Value = ""
                        CType(.FindControl("txtItemName"), HtmlControls.HtmlInputText).Value = ""
                        CType(.FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value = ""
                        CType(.FindControl("hidPreItCode"), HtmlControls.HtmlInputHidden).Value = ""
                        CType(.FindControl("txtmanufacturer"), HtmlControls.HtmlInputText).Value = ""
                        CType(.FindControl("hidmanufCode"), HtmlControls.HtmlInputHidden).Value = ""
                        CType(.FindControl("txtmedCategory"), HtmlControls.HtmlInputText).Value = ""
                        CType(.FindControl("hidmedCatCode"), HtmlControls.HtmlInputHidden).Value = ""
                        CType(.FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value = Val(0)
                        CType(.FindControl("txtFreeQty"), HtmlControls.HtmlInputText).Value = Val(0)
                        CType(.FindControl("txtRate"), HtmlControls.HtmlInputText).Value = ""
                        CType(.FindControl("txtTax"), HtmlControls.HtmlInputText).Value = ""
                        CType(.FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value = ""
                        CType(.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value = Val(0)
                        CType(.FindControl("txtDiscountAmount"), HtmlControls.HtmlInputText).Value = Val(0)
                        CType(.FindControl("hidTaxPurPercent"), HtmlControls.HtmlInputHidden).Value = 0
                        CType(.FindControl("hidMrpTaxPercent"), HtmlControls.HtmlInputHidden).Value = 0
                        CType(.FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value = 0
                        CType(.FindControl("hidFreeQtyTax"), HtmlControls.HtmlInputHidden).Value = 0
                        CType(.FindControl("taxAmount"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(0)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                        CType(.FindControl("txtMrp"), HtmlControls.HtmlInputText).Value = FormatNumber(CDec(Val(0)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)

                    End With

                    Dim cmbQtyType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbQtyType")
                    cmbQtyType.SelectedIndex = 2
                    Dim cmbFreeType As HtmlControls.HtmlSelect = RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("cmbFreeType")
                    cmbFreeType.SelectedIndex = 2
                    CType(RptQuotationItems.Controls(RptQuotationItems.Controls.Count - 1).Controls(0).FindControl("txtItemName"), HtmlControls.HtmlInputText).Focus()
            End Select
        Catch ex As Exception
            ' Any failure while reading or rebuilding lines is shown to the user as one generic
            ' message and then logged with the request URL.
            _genFun.RunScript(Me, "ShowError('Error','Unable to add/update item details');", True)
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub
    ''' <summary>
    ''' The button is disabled first to prevent a second submit. A saved quotation (non-empty
    ''' hidQuotationSlno) opens the reason dialog, whose BtnSaveEdit leads to SaveFunction. A new
    ''' quotation saves at once.
    ''' </summary>
    Protected Sub btnSave_ServerClick(sender As Object, e As EventArgs) Handles btnSave.ServerClick
        btnSave.Disabled = True
        If hidQuotationSlno.Value.Trim.Length > 0 Then
            DivReasonDialog.Visible = True
            txtReason.Focus()
        Else
            SaveFunction()
        End If
    End Sub
    ''' <summary>
    ''' Checks that supplier and expiry date are filled, then builds the header DTO from the fields
    ''' and session. One detail DTO is added per repeater line, removed lines included, so their
    ''' flags reach SaveQuotation. A successful save reloads the quotation by the returned serial,
    ''' and every failure re-enables the save button.
    ''' </summary>
    Private Sub SaveFunction()
        Try
            Dim PharmacyStoreBLL As New PharmacyStoreBLL()
            Dim _StoreQuotationDTO As New StoreQuotationDTO
            Dim _StoreParameterDto As StoreParameterDto
            _StoreParameterDto = PharmacyStoreBLL.LoadCommonParameters(Session("StoreCounter"), Session("HoCode"))
            ' Both the visible supplier name and the hidden supplier code are required, so a name
            ' typed without choosing from the list is refused.
            If hidSupplier.Value.Trim.Length <= 0 Or txtSupplier.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Supplier cannot be blank  ');", True)
                txtSupplier.Focus()
                btnSave.Disabled = False
                Exit Sub
            ElseIf txtExpiryDate.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Expiry date cannot be blank  ');", True)
                txtExpiryDate.Focus()
                btnSave.Disabled = False
                Exit Sub
            End If
            Dim itemCount As Double = 0
            With _StoreQuotationDTO
                .MhCode = Session("HoCode")
                ' ConvertToDate fills the DTO date from the dd/MM/yyyy text and returns False when
                ' parsing fails. The exception thrown then ends up as the generic save-failure
                ' message.
                If New GenFunction().ConvertToDate(txtDtae.Value.Trim, .Quodate, "dd/MM/yyyy") = False Then
                    Throw New Exception("Invalid Qutation date")
                End If
                If New GenFunction().ConvertToDate(txtExpiryDate.Value.Trim, .QuoExpiryDate, "dd/MM/yyyy") = False Then
                    Throw New Exception("Invalid Qutation expiry date")
                End If
                .QuoRepDesc = txtRepresentative.Value.Trim
                .QuoSlNo = hidQuotationSlno.Value.Trim
                .QuoType = cmbQutationType.Value
                .StCode = Session("StoreCounter")
                .SuCode = hidSupplier.Value.Trim
                .UserCode = Session("UserCode")
                ' For a new quotation the reason box is empty, because the reason dialog is opened
                ' only for saved quotations.
                .EditReason = txtReason.Value.Trim
                .QuNo = txtQuotationNo.Value.Trim
                Dim totAmt As Double = 0
                For Each item As RepeaterItem In RptQuotationItems.Items
                    Dim _StoreQuotationDetlDTO As New StoreQuotationDetlDTO
                    _StoreQuotationDetlDTO.Saved = CType(item.FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value.Trim
                    _StoreQuotationDetlDTO.Removed = CType(item.FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value.Trim
                    If _StoreQuotationDetlDTO.Removed = False Then
                        itemCount = itemCount + 1
                    End If
                    _StoreQuotationDetlDTO.StrItemCode = CType(item.FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value.Trim
                    _StoreQuotationDetlDTO.PreItemCode = CType(item.FindControl("hidPreItCode"), HtmlControls.HtmlInputHidden).Value.Trim
                    _StoreQuotationDetlDTO.NumQuantity = Val(CType(item.FindControl("txtQuantity"), HtmlControls.HtmlInputText).Value.Trim)
                    _StoreQuotationDetlDTO.NumFreeQuantity = Val(CType(item.FindControl("txtfreeQuantity"), HtmlControls.HtmlInputText).Value.Trim)
                    _StoreQuotationDetlDTO.NumRate = FormatNumber(CDec(Val(CType(item.FindControl("txtrate"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                    _StoreQuotationDetlDTO.NumDiscAmount = FormatNumber(CDec(Val(CType(item.FindControl("txtDiscAmount"), HtmlControls.HtmlInputText).Value.Trim)), 2, , , TriState.False)
                    _StoreQuotationDetlDTO.NumDiscpercent = FormatNumber(CDec(Val(CType(item.FindControl("txtDiscPercent"), HtmlControls.HtmlInputText).Value.Trim)), 2, , , TriState.False)
                    _StoreQuotationDetlDTO.StrTaxCode = CType(item.FindControl("hidTaxid"), HtmlControls.HtmlInputHidden).Value.Trim
                    If CType(item.FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value.Trim.Length > 0 Then
                        _StoreQuotationDetlDTO.CharTaxOnMRP = CType(item.FindControl("hidTaxbased"), HtmlControls.HtmlInputHidden).Value.Trim
                    End If
                    _StoreQuotationDetlDTO.NumTaxAmount = FormatNumber(CDec(Val(CType(item.FindControl("taxAmount"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                    _StoreQuotationDetlDTO.NumMrp = FormatNumber(CDec(Val(CType(item.FindControl("txtMrp"), HtmlControls.HtmlInputText).Value.Trim)), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
                    If _StoreQuotationDetlDTO.Removed <> True Then
                        ' Net amount is rate × quantity + tax − discount amount, taken only for
                        ' lines kept. For example, rate 12.50, quantity 10, tax 7.50 and discount
                        ' 5 give 125 + 7.50 − 5 = 127.50, which is added to the header total.
                        _StoreQuotationDetlDTO.NumNetAmount = _StoreQuotationDetlDTO.NumRate * _StoreQuotationDetlDTO.NumQuantity + _StoreQuotationDetlDTO.NumTaxAmount - _StoreQuotationDetlDTO.NumDiscAmount
                        totAmt = totAmt + _StoreQuotationDetlDTO.NumNetAmount
                    End If
                    _StoreQuotationDetlDTO.qtyType = CType(item.FindControl("cmbQtyType"), HtmlControls.HtmlSelect).Value
                    _StoreQuotationDetlDTO.freeType = CType(item.FindControl("cmbFreeType"), HtmlControls.HtmlSelect).Value
                    .DtoDetl.Add(_StoreQuotationDetlDTO)
                Next
                _StoreQuotationDTO.TotalAmount = totAmt
            End With
            ' The two checks differ: the first catches a quotation with no lines at all, the
            ' second one whose lines are all flagged as removed.
            If _StoreQuotationDTO.DtoDetl.Count <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','No item found ');$('#RptQuotationItems_txtItemName').focus();", True)
                btnSave.Disabled = False
                Exit Sub
            End If
            If itemCount <= 0.0 Then
                _genFun.RunScript(Me, "ShowError('Warning','No item found for save ');$('#RptQuotationItems_txtItemName').focus();", True)
                btnSave.Disabled = False
                Exit Sub
            End If

            ' SaveQuotation returns the DTO, or Nothing when the save fails. The returned QuoSlNo
            ' is used to reload, so a new quotation switches to edit mode with its saved lines.
            _StoreQuotationDTO = PharmacyStoreBLL.SaveQuotation(_StoreQuotationDTO)
            If Not IsNothing(_StoreQuotationDTO) Then
                _genFun.RunScript(Me, "ShowError('Info','Data Saved ');", True)
                DivReasonDialog.Visible = False
                LoadQutation(_StoreQuotationDTO.QuoSlNo.Trim)
                btnSave.Disabled = False
            Else
                _genFun.RunScript(Me, "ShowError('Error','Failed to save ');", True)
                btnSave.Disabled = False
            End If

        Catch ex As Exception
            btnSave.Disabled = False
            _genFun.RunScript(Me, "ShowError('Error','Failed to save ');", True)
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        Finally
            ' Finally also runs after the validation exits above, so the reason text is always
            ' cleared and the save button's visibility is always refreshed from the user's edit
            ' right.
            txtReason.Value = ""
            LoadRights()
            If CType(ViewState("Rights"), Data.DataTable).Select("CMENU_UNIQUEID='ALLOW_EDIT_QUOTATION'").Count > 0 Then
                btnSave.Visible = True
            Else
                btnSave.Visible = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Runs for each bound line. Lines flagged as removed are hidden but stay in the repeater, so
    ''' they are still posted and saved with their flag. The two selects get their values from
    ''' hidden fields holding the bound quantity and free types.
    ''' </summary>
    Protected Sub RptQuotationItems_ItemDataBound(sender As Object, e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptQuotationItems.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidRemoved"), HtmlControls.HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If


            Dim cmbQtyType As HtmlControls.HtmlSelect = CType(e.Item.FindControl("cmbQtyType"), HtmlControls.HtmlSelect)
            cmbQtyType.Value = CType(e.Item.FindControl("hdnQtyType"), HtmlControls.HtmlInputHidden).Value
            Dim cmbFreeType As HtmlControls.HtmlSelect = CType(e.Item.FindControl("cmbFreeType"), HtmlControls.HtmlSelect)
            cmbFreeType.Value = CType(e.Item.FindControl("hdnFreeType"), HtmlControls.HtmlInputHidden).Value

        End If
    End Sub
    ''' <summary>
    ''' DBNull formats as zero. Each call fetches the store parameters again to get
    ''' HON_INVENTORYDECIMAL, so it costs one lookup per value formatted.
    ''' </summary>
    Protected Function formatRate(ByVal Val As Object) As String
        Dim _PharmacyStoreBLL = New PharmacyStoreBLL()
        Dim _StoreParameterDto As StoreParameterDto
        _StoreParameterDto = _PharmacyStoreBLL.LoadCommonParameters(Session("StoreCounter"), Session("HoCode"))
        If IsDBNull(Val) Then
            formatRate = FormatNumber(0, CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
        Else
            formatRate = FormatNumber(CDbl(Val), CInt(_StoreParameterDto.HON_INVENTORYDECIMAL), , , TriState.False)
        End If
    End Function
    ''' <summary>
    ''' Uses HON_DECIMAL from the first row of the hospital inventory settings, falling back to two
    ''' places when that value is blank. For example, 3.14159 with HON_DECIMAL 3 gives "3.142".
    ''' DBNull formats as zero.
    ''' </summary>
    Protected Function FormatQty(ByVal Val As Object) As String
        Dim _PharmacyStoreBLL = New PharmacyStoreBLL()
        Dim dtHoParams As Data.DataTable
        dtHoParams = _PharmacyStoreBLL.GetInventorySettingsForHospital
        If dtHoParams.Rows(0)("HON_DECIMAL").ToString.Trim.Length > 0 Then
            If IsDBNull(Val) Then
                FormatQty = FormatNumber(0, CInt(dtHoParams.Rows(0)("HON_DECIMAL")), , , TriState.False)
            Else
                FormatQty = FormatNumber(CDbl(Val), CInt(dtHoParams.Rows(0)("HON_DECIMAL")), , , TriState.False)
            End If
        Else
            If IsDBNull(Val) Then
                FormatQty = FormatNumber(0, 2, , , TriState.False)
            Else
                FormatQty = FormatNumber(CDbl(Val), 2, , , TriState.False)
            End If
        End If
    End Function
    ''' <summary>
    ''' Discounts always use two decimal places. DBNull becomes "0.00".
    ''' </summary>
    Protected Function FormatDiscountRate(ByVal Val As Object) As String
        If IsDBNull(Val) Then
            FormatDiscountRate = FormatNumber(0, 2, , , TriState.False)
        Else
            FormatDiscountRate = FormatNumber(CDbl(Val), 2, , , TriState.False)
        End If
    End Function
    ''' <summary>
    ''' Saving changes to an existing quotation requires a reason. SaveFunction sends it as
    ''' EditReason, and its Finally block clears it again.
    ''' </summary>
    Protected Sub BtnSaveEdit_ServerClick(sender As Object, e As EventArgs) Handles BtnSaveEdit.ServerClick
        If txtReason.Value.Trim.Length <= 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Reason connot be blank ')", True)
            txtReason.Focus()
        Else
            SaveFunction()
        End If
    End Sub
    ''' <summary>
    ''' Closing the dialog discards the reason and re-enables the save button that
    ''' btnSave_ServerClick disabled.
    ''' </summary>
    Protected Sub btnResonDialogClose_Click(sender As Object, e As ImageClickEventArgs) Handles btnResonDialogClose.Click
        txtReason.Value = ""
        DivReasonDialog.Visible = False
        btnSave.Disabled = False
    End Sub
    Protected Sub BtnDeletClose_Click(sender As Object, e As ImageClickEventArgs) Handles BtnDeletClose.Click
        txtDeleteReason.Value = ""
        DivDelete.Visible = False
    End Sub
    ''' <summary>
    ''' Cancels the loaded quotation rather than removing it, recording the reason, user and HoCode.
    ''' A reason and a loaded quotation are both required. Success resets the form to a new
    ''' quotation, and failure keeps the dialog open so the user can retry.
    ''' </summary>
    Protected Sub btnDelete_ServerClick(sender As Object, e As EventArgs) Handles btnDelete.ServerClick
        Try
            If txtDeleteReason.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter reason ');", True)
                txtDeleteReason.Focus()
                Exit Sub
            End If
            If hidQuotationSlno.Value.Trim.Length > 0 Then
                Dim cancel As Boolean = False
                cancel = New PharmacyStoreBLL().UpdateCancelQuotation(hidQuotationSlno.Value.Trim, txtDeleteReason.Value.Trim, Session("UserCode"), Session("HoCode"))
                If cancel = True Then
                    _genFun.RunScript(Me, "ShowError('Info','Data deleted successfully ');", True)
                    LoadnewQutation()
                Else
                    DivDelete.Visible = True
                    _genFun.RunScript(Me, "ShowError('Error','Failed to Delete ');", True)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning','Quotation Not Found ');", True)
            End If
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Failed to Delete ');", True)
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Only opens the dialog. The cancellation itself happens in btnDelete_ServerClick.
    ''' </summary>
    Protected Sub BtnDeleteQuo_ServerClick(sender As Object, e As EventArgs) Handles BtnDeleteQuo.ServerClick
        txtDeleteReason.Value = ""
        DivDelete.Visible = True
        txtDeleteReason.Focus()
    End Sub
    ''' <summary>
    ''' Resets the page to a blank quotation with a newly issued number, the same reset used after a
    ''' successful cancellation.
    ''' </summary>
    Protected Sub BtnNew_ServerClick(sender As Object, e As EventArgs) Handles BtnNew.ServerClick
        LoadnewQutation()
    End Sub
End Class
