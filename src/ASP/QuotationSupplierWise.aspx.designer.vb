Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class pharmacystore_quotationsupplierwise_aspx
        Inherits Global.PharmacyStore_QuotationSupplierWise

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/QuotationSupplierWise.aspx"
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/QuotationSupplierWise.aspx"
                dependencies(1) = "~/PharmacyStore/QuotationSupplierWise.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Item wise Search"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "css/CommonStyles.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "Stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim titleControl As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(titleControl)
            Dim emrStyleLink As HtmlLink = __BuildControl__control4()
            parser.AddParsedSubObject(emrStyleLink)
            Dim patientRecordLink As HtmlLink = __BuildControl__control5()
            parser.AddParsedSubObject(patientRecordLink)
            Dim jqueryUiLink As HtmlLink = __BuildControl__control6()
            parser.AddParsedSubObject(jqueryUiLink)
            Dim paginationLink As HtmlLink = __BuildControl__control7()
            parser.AddParsedSubObject(paginationLink)
            Dim commonStylesLink As HtmlLink = __BuildControl__control8()
            parser.AddParsedSubObject(commonStylesLink)
            ctrl.SetRenderMethodDelegate(AddressOf __Render__control2)
            Return ctrl
        End Function

        Private Sub __Render__control2(__w As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "     ")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & "        ")
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write(vbCrLf & "    <script src=""../jqueryui/js/jquery-1.9.1.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/jquery.table.addrow.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/jquery.table.addrow-1.0.0.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/jquery.multiselect.filter.min.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/jquery.multiselect.min.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/jquery-ui-1.10.0.custom.min.js"" type=""text/javascript""></script>" & vbCrLf & "     <script src=""../jqueryui/JSGrid/jsgrid.min.js"" type=""text/javascript""></script>" & vbCrLf & "    <link href=""../jqueryui/JSGrid/jsgrid-theme.min.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf & "    <link href=""../jqueryui/JSGrid/jsgrid.min.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf & "    <script src=""../PharmacyStore/Script/QuotationSupplierWise.js?x=1234"" type=""text/javascript""></script>" & vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        function Close() {" & vbCrLf & "            if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pagefrom")))
            __w.Write("' != '') {" & vbCrLf & "                window.location.href = '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pagefrom")))
            __w.Write("';" & vbCrLf & "            } else {" & vbCrLf & "                window.close();" & vbCrLf & "            }" & vbCrLf & "        }" & vbCrLf & "    </script>" & vbCrLf & "    <style>" & vbCrLf & "        .divNormalMessage {" & vbCrLf & "            background: url(/Images/divLoading.png) no-repeat;" & vbCrLf & "            width: 175px;" & vbCrLf & "            height: 74px;" & vbCrLf & "            padding-left: 75px;" & vbCrLf & "            padding-top: 8px;" & vbCrLf & "            -webkit-border-radius: 5px;" & vbCrLf & "            color: Gray;" & vbCrLf & "            font-size: 15px;" & vbCrLf & "            font-weight: bold;" & vbCrLf & "            display: none;" & vbCrLf & "            position: fixed;" & vbCrLf & "            top: 48%;" & vbCrLf & "            left: 48%;" & vbCrLf & "            z-index: 1000;" & vbCrLf & "        }" & vbCrLf & "          #rptGrid th {" & vbCrLf & "               text-align: left;         " & vbCrLf & "           }" & vbCrLf & "    </style>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            ctrl.EnablePageMethods = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               <div class=""divNormalMessage"" style=""margin-top:0%;position: absolute;width: 88.2%;margin-left: 6%;"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            UpdateProgress1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control9)
            ctrl.ID = "UpdateProgress1"
            ctrl.AssociatedUpdatePanelID = "UpdHome"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnQtyDecimal() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnQtyDecimal = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnQtyDecimal"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnResonDialogClose() As ImageButton
            Dim ctrl As New ImageButton()
            btnResonDialogClose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "border:none;")
            ctrl.ID = "btnResonDialogClose"
            ctrl.ImageUrl = "../Img/whiteclose.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReason() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtReason = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            ctrl.ID = "txtReason"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnSaveEdit() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            BtnSaveEdit = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "BtnSaveEdit"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            ctrl.Value = "Save"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivReasonDialog() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivReasonDialog = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivReasonDialog"
            ctrl.Visible = False
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 32%; position: absolute;top:50%;left: 50%;" & vbCrLf & "                    color: black;z-index:0; transform:translate(-50%,-50%);")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("            " & vbCrLf & "                  <table style=""width: 100%; height: 100%; border-collapse: collapse;"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td colspan=""2"" class=""LYFtop"" style=""height: 20px;"">" & vbCrLf & "                                <table style=""width: 100%;"">" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 85%;"">" & vbCrLf & "                                            <b>Reason</b>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 15%; vertical-align: top; text-align: right;"">" & vbCrLf & "                                            "))
            Dim closeButtonControl As ImageButton = __BuildControlbtnResonDialogClose()
            parser.AddParsedSubObject(closeButtonControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                         <tr>" & vbCrLf & "                            <td style=""width: 3%;"">" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                &nbsp;" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 97%; height: 97%; vertical-align: top;"">" & vbCrLf & "                                "))
            Dim reasonText As HtmlTextArea = __BuildControltxtReason()
            parser.AddParsedSubObject(reasonText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 97%; height: 97%; vertical-align: top;"">" & vbCrLf & "                                "))
            Dim saveEditButton As HtmlInputButton = __BuildControlBtnSaveEdit()
            parser.AddParsedSubObject(saveEditButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnDeletClose() As ImageButton
            Dim ctrl As New ImageButton()
            BtnDeletClose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 18px; height: 26px;")
            ctrl.ID = "BtnDeletClose"
            ctrl.ImageUrl = "../Img/whiteclose.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDeleteReason() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtDeleteReason = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            ctrl.ID = "txtDeleteReason"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnDelete() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnDelete = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            ctrl.Value = "Delete"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivDelete() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivDelete = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivDelete"
            ctrl.Visible = False
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 32%; position: absolute; top: 50%; left: 50%;transform:translate(-50%,-50%); color: black;z-index:1;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""width: 100%; height: 100%; border-collapse: collapse;"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td colspan=""2"" class=""LYFtop"" style=""height: 20px;"">" & vbCrLf & "                                <table style=""width: 100%;"">" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 85%;"">" & vbCrLf & "                                            <b>Reason</b>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 15%; vertical-align: top; text-align: right;"">" & vbCrLf & "                                            "))
            Dim closeButtonControl As ImageButton = __BuildControlBtnDeletClose()
            parser.AddParsedSubObject(closeButtonControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td style=""width: 3%;"">" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                &nbsp;" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 97%; height: 97%; vertical-align: top;"">" & vbCrLf & "                                "))
            Dim deleteReasonText As HtmlTextArea = __BuildControltxtDeleteReason()
            parser.AddParsedSubObject(deleteReasonText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 97%; height: 97%; vertical-align: top;"">" & vbCrLf & "                                "))
            Dim deleteButton As HtmlInputButton = __BuildControlbtnDelete()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtQuotationNo() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtQuotationNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory ReadOnly")
            ctrl.ID = "txtQuotationNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDtae() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDtae = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
            ctrl.ID = "txtDtae"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllabSupplier() As Label
            Dim ctrl As New Label()
            labSupplier = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "labSupplier"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Supplier"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSupplier() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtSupplier = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtSupplier"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidSupplier() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidSupplier = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSupplier"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim item As New ListItem()
            item.Value = "P"
            item.Text = "Permanent"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As New ListItem()
            item.Value = "T"
            item.Text = "Temporary"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbQutationType() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbQutationType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbQutationType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 52%;")
            Dim permanentItem As ListItem = __BuildControl__control11()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(permanentItem)
            Dim temporaryItem As ListItem = __BuildControl__control12()
            parser.AddParsedSubObject(temporaryItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRepresentative() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtRepresentative = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ctrl.ID = "txtRepresentative"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtExpiryDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtExpiryDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txtExpiryDate','ddmmyyyy')")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtExpiryDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnModeSub() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnModeSub = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnModeSub"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidTaxBasedOn() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidTaxBasedOn = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hidTaxBasedOn"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & vbCrLf & "                                    <tr id=""lstrow"">" & vbCrLf & "                                        <td style=""width:3%;text-align:right;padding-right:2px;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                             ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control15
            Return ctrl
        End Function

        Public Sub __DataBind__control15(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnslno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control16
            Return ctrl
        End Function

        Public Sub __DataBinding__control16(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:18%;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control17
            Return ctrl
        End Function

        Public Sub __DataBind__control17(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("ITC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtItemName"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;" & vbCrLf & "                                                width: 90%; background-color: #F5F4F4;")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(Me.Eval("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPreItCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control21
            Return ctrl
        End Function

        Public Sub __DataBinding__control21(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("PreItCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:5%;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control22
            Return ctrl
        End Function

        Public Sub __DataBind__control22(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("MFC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtmanufname"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 90%; background-color: #F5F4F4;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(Me.Eval("MFC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidManufName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("MFC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidmanufCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("MF_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control26
            Return ctrl
        End Function

        Public Sub __DataBind__control26(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("MCC_ALIAS"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtMedCatName"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; background-color: #F5F4F4;" & vbCrLf & "                                                width: 68%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(Me.Eval("MCC_ALIAS"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidmedCatName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("MCC_ALIAS"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidmedCatCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("MC_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ListItem
            Dim item As New ListItem()
            item.Value = "B"
            item.Text = "Box"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ListItem
            Dim item As New ListItem()
            item.Value = "P"
            item.Text = "Pack"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlSelect
            Dim ctrl As New RepeaterSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbQtyType"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5em;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Dim boxItem As ListItem = __BuildControl__control31()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(boxItem)
            Dim packItem As ListItem = __BuildControl__control32()
            parser.AddParsedSubObject(packItem)
            Dim noItem As ListItem = __BuildControl__control33()
            parser.AddParsedSubObject(noItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnQtyType"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control34
            Return ctrl
        End Function

        Public Sub __DataBinding__control34(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("QtyType"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control35
            Return ctrl
        End Function

        Public Sub __DataBind__control35(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("QUN_QTY"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtQuantity"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 90%; text-align: right;" & vbCrLf & "                                                background-color: #F5F4F4;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control36
            Return ctrl
        End Function

        Public Sub __DataBinding__control36(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(Me.Eval("QUN_QTY")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidQty"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control37
            Return ctrl
        End Function

        Public Sub __DataBinding__control37(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(FormatQty(Me.Eval("QUN_QTY")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As ListItem
            Dim item As New ListItem()
            item.Value = "B"
            item.Text = "Box"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As ListItem
            Dim item As New ListItem()
            item.Value = "P"
            item.Text = "Pack"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlSelect
            Dim ctrl As New RepeaterSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbFreeType"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5em;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Dim boxItem As ListItem = __BuildControl__control39()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(boxItem)
            Dim packItem As ListItem = __BuildControl__control40()
            parser.AddParsedSubObject(packItem)
            Dim noItem As ListItem = __BuildControl__control41()
            parser.AddParsedSubObject(noItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFreeType"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control42
            Return ctrl
        End Function

        Public Sub __DataBinding__control42(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("FreeType"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                        <td style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control43
            Return ctrl
        End Function

        Public Sub __DataBind__control43(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("QUN_FREEQTY"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtfreeQuantity"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 87%; background-color: #F5F4F4;" & vbCrLf & "                                                text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control44
            Return ctrl
        End Function

        Public Sub __DataBinding__control44(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(Me.Eval("QUN_FREEQTY")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFreeQty"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control45
            Return ctrl
        End Function

        Public Sub __DataBinding__control45(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(FormatQty(Me.Eval("QUN_FREEQTY")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "' > " & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control46
            Return ctrl
        End Function

        Public Sub __DataBind__control46(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("QUN_RATE"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtrate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 80%; text-align: right;" & vbCrLf & "                                                background-color: #F5F4F4;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control47
            Return ctrl
        End Function

        Public Sub __DataBinding__control47(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(formatRate(Me.Eval("QUN_RATE")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control48
            Return ctrl
        End Function

        Public Sub __DataBinding__control48(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(formatRate(Me.Eval("QUN_RATE")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td  style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "' >" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control49
            Return ctrl
        End Function

        Public Sub __DataBind__control49(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("QUN_MRP"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtMrp"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 80%; text-align: right;" & vbCrLf & "                                                background-color: #F5F4F4;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control50
            Return ctrl
        End Function

        Public Sub __DataBinding__control50(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(formatRate(Me.Eval("QUN_MRP")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control51
            Return ctrl
        End Function

        Public Sub __DataBind__control51(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("TXC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtTaxName"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; background-color: #F5F4F4;" & vbCrLf & "                                                width: 80%")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control52
            Return ctrl
        End Function

        Public Sub __DataBinding__control52(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(Me.Eval("TXC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control53
            Return ctrl
        End Function

        Public Sub __DataBinding__control53(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("TXC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxid"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control54
            Return ctrl
        End Function

        Public Sub __DataBinding__control54(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("TX_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxPurPercent"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control55
            Return ctrl
        End Function

        Public Sub __DataBinding__control55(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("TXN_PURPER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMrpTaxPercent"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control56
            Return ctrl
        End Function

        Public Sub __DataBinding__control56(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("TXN_MRPPER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxbased"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control57
            Return ctrl
        End Function

        Public Sub __DataBinding__control57(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("QUC_TAXONMRP"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFreeQtyTax"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control58
            Return ctrl
        End Function

        Public Sub __DataBinding__control58(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("TXC_FREEQTYTAX"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control59
            Return ctrl
        End Function

        Public Sub __DataBind__control59(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("QUN_TAXAMT"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "taxAmount"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; background-color: #F5F4F4;" & vbCrLf & "                                                width: 80%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control60
            Return ctrl
        End Function

        Public Sub __DataBinding__control60(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(Me.Eval("QUN_TAXAMT")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:6%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control61
            Return ctrl
        End Function

        Public Sub __DataBind__control61(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("QUN_DISPER"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtDiscPercent"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; background-color: #F5F4F4;" & vbCrLf & "                                                width: 58%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control62
            Return ctrl
        End Function

        Public Sub __DataBinding__control62(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(Me.Eval("QUN_DISPER")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDiscPercent"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control63
            Return ctrl
        End Function

        Public Sub __DataBinding__control63(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(FormatQty(Me.Eval("QUN_DISPER")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:7%;text-align: right;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control64
            Return ctrl
        End Function

        Public Sub __DataBind__control64(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("DiscAmount"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtDiscAmount"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; background-color: #F5F4F4;" & vbCrLf & "                                                width: 80%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control65
            Return ctrl
        End Function

        Public Sub __DataBinding__control65(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(Me.Eval("DiscAmount")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDiscountAmount"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control66
            Return ctrl
        End Function

        Public Sub __DataBinding__control66(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(FormatQty(Me.Eval("DiscAmount")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton1"
            ctrl.ImageUrl = "../Img/Edit.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            ctrl.CommandName = "EditRow"
            ctrl.CssClass = "NewButton"
            ctrl.ToolTip = "Edit Item"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control67
            Return ctrl
        End Function

        Public Sub __DataBinding__control67(sender As Object, e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSaved"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control68
            Return ctrl
        End Function

        Public Sub __DataBinding__control68(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("SAVED"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRemoved"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control69
            Return ctrl
        End Function

        Public Sub __DataBinding__control69(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("REMOVED"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px;" & vbCrLf & "                                                cursor: pointer;")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Clear.png"
            ctrl.ToolTip = "Delete Row"
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control70
            Return ctrl
        End Function

        Public Sub __DataBinding__control70(sender As Object, e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(__ctrl As Control)
            Dim indexLiteral As DataBoundLiteralControl = __BuildControl__control15()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(indexLiteral)
            Dim slnoHidden As HtmlInputHidden = __BuildControl__control16()
            parser.AddParsedSubObject(slnoHidden)
            Dim itemNameCell As DataBoundLiteralControl = __BuildControl__control17()
            parser.AddParsedSubObject(itemNameCell)
            Dim itemNameText As HtmlInputText = __BuildControl__control18()
            parser.AddParsedSubObject(itemNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim itemNameHidden As HtmlInputHidden = __BuildControl__control19()
            parser.AddParsedSubObject(itemNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim itemCodeHidden As HtmlInputHidden = __BuildControl__control20()
            parser.AddParsedSubObject(itemCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
            Dim preItCodeHidden As HtmlInputHidden = __BuildControl__control21()
            parser.AddParsedSubObject(preItCodeHidden)
            Dim manufCell As DataBoundLiteralControl = __BuildControl__control22()
            parser.AddParsedSubObject(manufCell)
            Dim manufNameText As HtmlInputText = __BuildControl__control23()
            parser.AddParsedSubObject(manufNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim manufNameHidden As HtmlInputHidden = __BuildControl__control24()
            parser.AddParsedSubObject(manufNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim manufCodeHidden As HtmlInputHidden = __BuildControl__control25()
            parser.AddParsedSubObject(manufCodeHidden)
            Dim medCatCell As DataBoundLiteralControl = __BuildControl__control26()
            parser.AddParsedSubObject(medCatCell)
            Dim medCatNameText As HtmlInputText = __BuildControl__control27()
            parser.AddParsedSubObject(medCatNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim medCatNameHidden As HtmlInputHidden = __BuildControl__control28()
            parser.AddParsedSubObject(medCatNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim medCatCodeHidden As HtmlInputHidden = __BuildControl__control29()
            parser.AddParsedSubObject(medCatCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:5%;"">" & vbCrLf & "                                        "))
            Dim qtyTypeSelect As HtmlSelect = __BuildControl__control30()
            parser.AddParsedSubObject(qtyTypeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
            Dim qtyTypeHidden As HtmlInputHidden = __BuildControl__control34()
            parser.AddParsedSubObject(qtyTypeHidden)
            Dim qtyCell As DataBoundLiteralControl = __BuildControl__control35()
            parser.AddParsedSubObject(qtyCell)
            Dim qtyText As HtmlInputText = __BuildControl__control36()
            parser.AddParsedSubObject(qtyText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim qtyHidden As HtmlInputHidden = __BuildControl__control37()
            parser.AddParsedSubObject(qtyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        " & vbCrLf & "                                        <td style=""width:5%;"">"))
            Dim freeTypeSelect As HtmlSelect = __BuildControl__control38()
            parser.AddParsedSubObject(freeTypeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim freeTypeHidden As HtmlInputHidden = __BuildControl__control42()
            parser.AddParsedSubObject(freeTypeHidden)
            Dim freeQtyCell As DataBoundLiteralControl = __BuildControl__control43()
            parser.AddParsedSubObject(freeQtyCell)
            Dim freeQtyText As HtmlInputText = __BuildControl__control44()
            parser.AddParsedSubObject(freeQtyText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim freeQtyHidden As HtmlInputHidden = __BuildControl__control45()
            parser.AddParsedSubObject(freeQtyHidden)
            Dim rateCell As DataBoundLiteralControl = __BuildControl__control46()
            parser.AddParsedSubObject(rateCell)
            Dim rateText As HtmlInputText = __BuildControl__control47()
            parser.AddParsedSubObject(rateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim rateHidden As HtmlInputHidden = __BuildControl__control48()
            parser.AddParsedSubObject(rateHidden)
            Dim mrpCell As DataBoundLiteralControl = __BuildControl__control49()
            parser.AddParsedSubObject(mrpCell)
            Dim mrpText As HtmlInputText = __BuildControl__control50()
            parser.AddParsedSubObject(mrpText)
            Dim taxCell As DataBoundLiteralControl = __BuildControl__control51()
            parser.AddParsedSubObject(taxCell)
            Dim taxNameText As HtmlInputText = __BuildControl__control52()
            parser.AddParsedSubObject(taxNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim taxNameHidden As HtmlInputHidden = __BuildControl__control53()
            parser.AddParsedSubObject(taxNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim taxIdHidden As HtmlInputHidden = __BuildControl__control54()
            parser.AddParsedSubObject(taxIdHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim taxPurPercentHidden As HtmlInputHidden = __BuildControl__control55()
            parser.AddParsedSubObject(taxPurPercentHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim mrpTaxPercentHidden As HtmlInputHidden = __BuildControl__control56()
            parser.AddParsedSubObject(mrpTaxPercentHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim taxBasedHidden As HtmlInputHidden = __BuildControl__control57()
            parser.AddParsedSubObject(taxBasedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim freeQtyTaxHidden As HtmlInputHidden = __BuildControl__control58()
            parser.AddParsedSubObject(freeQtyTaxHidden)
            Dim taxAmountCell As DataBoundLiteralControl = __BuildControl__control59()
            parser.AddParsedSubObject(taxAmountCell)
            Dim taxAmountText As HtmlInputText = __BuildControl__control60()
            parser.AddParsedSubObject(taxAmountText)
            Dim discPercentCell As DataBoundLiteralControl = __BuildControl__control61()
            parser.AddParsedSubObject(discPercentCell)
            Dim discPercentText As HtmlInputText = __BuildControl__control62()
            parser.AddParsedSubObject(discPercentText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim discPercentHidden As HtmlInputHidden = __BuildControl__control63()
            parser.AddParsedSubObject(discPercentHidden)
            Dim discAmountCell As DataBoundLiteralControl = __BuildControl__control64()
            parser.AddParsedSubObject(discAmountCell)
            Dim discAmountText As HtmlInputText = __BuildControl__control65()
            parser.AddParsedSubObject(discAmountText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim discAmountHidden As HtmlInputHidden = __BuildControl__control66()
            parser.AddParsedSubObject(discAmountHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: center;width:1%;"">" & vbCrLf & "                                            "))
            Dim editButton As ImageButton = __BuildControl__control67()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim savedHidden As HtmlInputHidden = __BuildControl__control68()
            parser.AddParsedSubObject(savedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim removedHidden As HtmlInputHidden = __BuildControl__control69()
            parser.AddParsedSubObject(removedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: center;width:1%;"">" & vbCrLf & "                                            "))
            Dim deleteButton As ImageButton = __BuildControl__control70()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidslno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtItemName"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIpemName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPreItCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtmanufacturer"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly Mandatory")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidManufName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidmanufCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtmedCategory"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 68%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly Mandatory")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidmedCatCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As ListItem
            Dim item As New ListItem()
            item.Value = "B"
            item.Text = "Box"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As ListItem
            Dim item As New ListItem()
            item.Value = "P"
            item.Text = "Pack"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As HtmlSelect
            Dim ctrl As New RepeaterSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbQtyType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5em;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Dim boxItem As ListItem = __BuildControl__control83()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(boxItem)
            Dim packItem As ListItem = __BuildControl__control84()
            parser.AddParsedSubObject(packItem)
            Dim noItem As ListItem = __BuildControl__control85()
            parser.AddParsedSubObject(noItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtQuantity"
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 87%")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control86
            Return ctrl
        End Function

        Public Sub __DataBinding__control86(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(0), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As ListItem
            Dim item As New ListItem()
            item.Value = "B"
            item.Text = "Box"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As ListItem
            Dim item As New ListItem()
            item.Value = "P"
            item.Text = "Pack"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control90() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As HtmlSelect
            Dim ctrl As New RepeaterSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbFreeType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5em;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Dim boxItem As ListItem = __BuildControl__control88()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(boxItem)
            Dim packItem As ListItem = __BuildControl__control89()
            parser.AddParsedSubObject(packItem)
            Dim noItem As ListItem = __BuildControl__control90()
            parser.AddParsedSubObject(noItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFreeQty"
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 87%")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control91
            Return ctrl
        End Function

        Public Sub __DataBinding__control91(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(0), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control92() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtRate"
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 73%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control92
            Return ctrl
        End Function

        Public Sub __DataBinding__control92(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(formatRate(0), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtMrp"
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;" & vbCrLf & "                                            text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocusout", "CheckMrp();")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control93
            Return ctrl
        End Function

        Public Sub __DataBinding__control93(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(formatRate(0), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTax"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxid"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxPurPercent"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control98() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMrpTaxPercent"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTaxbased"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFreeQtyTax"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "taxAmount"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;" & vbCrLf & "                                            text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control101
            Return ctrl
        End Function

        Public Sub __DataBinding__control101(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(0), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDiscPercent"
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 58%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control102
            Return ctrl
        End Function

        Public Sub __DataBinding__control102(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(0), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDiscountAmount"
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control103
            Return ctrl
        End Function

        Public Sub __DataBinding__control103(sender As Object, e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            target.Value = Convert.ToString(FormatQty(0), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgAdd"
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            ctrl.ToolTip = "Add Item"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSaved"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRemoved"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton4"
            ctrl.CommandName = "ClearTxt"
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Clear.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            ctrl.ToolTip = "Clear"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr id=""lstrow"">" & vbCrLf & "                                    <td style=""width:3%;"">" & vbCrLf & "                                         "))
            Dim slnoHidden As HtmlInputHidden = __BuildControl__control72()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:18%;"">" & vbCrLf & "                                        "))
            Dim itemNameText As HtmlInputText = __BuildControl__control73()
            parser.AddParsedSubObject(itemNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim itemNameHidden As HtmlInputHidden = __BuildControl__control74()
            parser.AddParsedSubObject(itemNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim itemCodeHidden As HtmlInputHidden = __BuildControl__control75()
            parser.AddParsedSubObject(itemCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
            Dim preItCodeHidden As HtmlInputHidden = __BuildControl__control76()
            parser.AddParsedSubObject(preItCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:5%;"">" & vbCrLf & "                                        "))
            Dim manufacturerText As HtmlInputText = __BuildControl__control77()
            parser.AddParsedSubObject(manufacturerText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim manufNameHidden As HtmlInputHidden = __BuildControl__control78()
            parser.AddParsedSubObject(manufNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim manufCodeHidden As HtmlInputHidden = __BuildControl__control79()
            parser.AddParsedSubObject(manufCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim medCategoryText As HtmlInputText = __BuildControl__control80()
            parser.AddParsedSubObject(medCategoryText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim medCatCodeHidden As HtmlInputHidden = __BuildControl__control81()
            parser.AddParsedSubObject(medCatCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:5%;"">" & vbCrLf & "                                        "))
            Dim qtyTypeSelect As HtmlSelect = __BuildControl__control82()
            parser.AddParsedSubObject(qtyTypeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim qtyText As HtmlInputText = __BuildControl__control86()
            parser.AddParsedSubObject(qtyText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:5%;"">" & vbCrLf & "                                        "))
            Dim freeTypeSelect As HtmlSelect = __BuildControl__control87()
            parser.AddParsedSubObject(freeTypeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim freeQtyText As HtmlInputText = __BuildControl__control91()
            parser.AddParsedSubObject(freeQtyText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim rateText As HtmlInputText = __BuildControl__control92()
            parser.AddParsedSubObject(rateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"" >" & vbCrLf & "                                        "))
            Dim mrpText As HtmlInputText = __BuildControl__control93()
            parser.AddParsedSubObject(mrpText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim taxText As HtmlInputText = __BuildControl__control94()
            parser.AddParsedSubObject(taxText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim taxNameHidden As HtmlInputHidden = __BuildControl__control95()
            parser.AddParsedSubObject(taxNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim taxIdHidden As HtmlInputHidden = __BuildControl__control96()
            parser.AddParsedSubObject(taxIdHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim taxPurPercentHidden As HtmlInputHidden = __BuildControl__control97()
            parser.AddParsedSubObject(taxPurPercentHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim mrpTaxPercentHidden As HtmlInputHidden = __BuildControl__control98()
            parser.AddParsedSubObject(mrpTaxPercentHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim taxBasedHidden As HtmlInputHidden = __BuildControl__control99()
            parser.AddParsedSubObject(taxBasedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim freeQtyTaxHidden As HtmlInputHidden = __BuildControl__control100()
            parser.AddParsedSubObject(freeQtyTaxHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim taxAmountText As HtmlInputText = __BuildControl__control101()
            parser.AddParsedSubObject(taxAmountText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:7%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim discPercentText As HtmlInputText = __BuildControl__control102()
            parser.AddParsedSubObject(discPercentText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:6%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim discountAmountText As HtmlInputText = __BuildControl__control103()
            parser.AddParsedSubObject(discountAmountText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class="""" style=""text-align: center;width:1%;"">" & vbCrLf & "                                        "))
            Dim addButton As ImageButton = __BuildControl__control104()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim savedHidden As HtmlInputHidden = __BuildControl__control105()
            parser.AddParsedSubObject(savedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim removedHidden As HtmlInputHidden = __BuildControl__control106()
            parser.AddParsedSubObject(removedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class="""" style=""text-align: center;width:1%;"">" & vbCrLf & "                                        "))
            Dim clearButton As ImageButton = __BuildControl__control107()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                </tbody> " & vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptQuotationItems() As Repeater
            Dim ctrl As New Repeater()
            RptQuotationItems = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control13)
            ctrl.ItemTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control14)
            ctrl.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control71)
            ctrl.ID = "RptQuotationItems"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_medIssueList() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_medIssueList = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_medIssueList"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_lft")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " width: 100%;height:99%;padding:5px;box-sizing:border-box;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                  "))
            Dim itemsRepeater As Repeater = __BuildControlRptQuotationItems()
            parser.AddParsedSubObject(itemsRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCloseButton() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            CloseButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "BTNclose"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "CloseButton"
            ctrl.Value = " Close[Alt+O] "
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; float: right;" & vbCrLf & "                                margin-right: 5px;height:30px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnDeleteQuo() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            BtnDeleteQuo = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "btnSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Visible = False
            ctrl.ID = "BtnDeleteQuo"
            ctrl.Value = " Delete[Alt+L] "
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px; float: right;" & vbCrLf & "                                margin-right: 5px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnSave = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "btnSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; float: right;" & vbCrLf & "                                margin-right: 5px;height:30px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Save[Alt+S]"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBTNprint() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            BTNprint = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "BTNprint"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "BTNprint"
            ctrl.Value = " Print[Alt+P] "
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; float: right;" & vbCrLf & "                                margin-right: 5px;height:30px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnNew() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            BtnNew = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "BtnNew"
            ctrl.Value = " New[Alt+N] "
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; float: right;" & vbCrLf & "                                margin-right: 5px; height:30px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "N")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnViewTerms() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            BtnViewTerms = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "BtnViewTerms"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "background-color: #fccd4d !important;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "SubButton")
            ctrl.ID = "BtnViewTerms"
            ctrl.Value = " View Supplier Terms and Conditions "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHidSupplierBasedItem() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            HidSupplierBasedItem = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HidSupplierBasedItem"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidQuotationSlno() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidQuotationSlno = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hidQuotationSlno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim qtyDecimalHidden As HtmlInputHidden = __BuildControlhdnQtyDecimal()
            parser.AddParsedSubObject(qtyDecimalHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim reasonDialog As HtmlGenericControl = __BuildControlDivReasonDialog()
            parser.AddParsedSubObject(reasonDialog)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim deleteDialog As HtmlGenericControl = __BuildControlDivDelete()
            parser.AddParsedSubObject(deleteDialog)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <table style=""width: 100%; text-align: left; vertical-align: top"" id=""FullTable"">" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""width: 3%;"">" & vbCrLf & "                            <table style=""width: 100%;"">" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 3%;"">" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        Quotation No" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 20%;"">" & vbCrLf & "                                        "))
            Dim quotationNoText As HtmlInputText = __BuildControltxtQuotationNo()
            parser.AddParsedSubObject(quotationNoText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    Date" & vbCrLf & "                                </td>" & vbCrLf & "                                <td >" & vbCrLf & "                                    "))
            Dim dateText As HtmlInputText = __BuildControltxtDtae()
            parser.AddParsedSubObject(dateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim supplierLabel As Label = __BuildControllabSupplier()
            parser.AddParsedSubObject(supplierLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim supplierText As HtmlInputText = __BuildControltxtSupplier()
            parser.AddParsedSubObject(supplierText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim supplierHidden As HtmlInputHidden = __BuildControlhidSupplier()
            parser.AddParsedSubObject(supplierHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    Quotation Type" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim quotationTypeSelect As HtmlSelect = __BuildControlcmbQutationType()
            parser.AddParsedSubObject(quotationTypeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 3%;"">" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        Representative" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 20%;"">" & vbCrLf & "                                        "))
            Dim representativeText As HtmlInputText = __BuildControltxtRepresentative()
            parser.AddParsedSubObject(representativeText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    Expiry Date" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim expiryDateText As HtmlInputText = __BuildControltxtExpiryDate()
            parser.AddParsedSubObject(expiryDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                "))
            Dim modeSubHidden As HtmlInputHidden = __BuildControlhdnModeSub()
            parser.AddParsedSubObject(modeSubHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim taxBasedOnHidden As HtmlInputHidden = __BuildControlhidTaxBasedOn()
            parser.AddParsedSubObject(taxBasedOnHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            Dim medIssueListDiv As HtmlGenericControl = __BuildControldiv_medIssueList()
            parser.AddParsedSubObject(medIssueListDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </table>" & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                     " & vbCrLf & "                    <tr style=""text-align: right;"">" & vbCrLf & "                      <td>" & vbCrLf & "                      " & vbCrLf & "                      "))
            Dim closeButtonControl As HtmlInputButton = __BuildControlCloseButton()
            parser.AddParsedSubObject(closeButtonControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      " & vbCrLf & "                      " & vbCrLf & "                      " & vbCrLf & "                         " & vbCrLf & "                        "))
            Dim deleteQuoButton As HtmlInputButton = __BuildControlBtnDeleteQuo()
            parser.AddParsedSubObject(deleteQuoButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & "                            "))
            Dim saveButton As HtmlButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          "))
            Dim printButton As HtmlInputButton = __BuildControlBTNprint()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            Dim newButton As HtmlInputButton = __BuildControlBtnNew()
            parser.AddParsedSubObject(newButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim viewTermsButton As HtmlInputButton = __BuildControlBtnViewTerms()
            parser.AddParsedSubObject(viewTermsButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim supplierBasedItemHidden As HtmlInputHidden = __BuildControlHidSupplierBasedItem()
            parser.AddParsedSubObject(supplierBasedItemHidden)
            parser.AddParsedSubObject(New LiteralControl("                   " & vbCrLf & "                    "))
            Dim quotationSlnoHidden As HtmlInputHidden = __BuildControlhidQuotationSlno()
            parser.AddParsedSubObject(quotationSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdHome() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdHome = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control10)
            ctrl.ID = "UpdHome"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        "))
            Dim scriptManagerControl As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim updateProgressControl As UpdateProgress = __BuildControlUpdateProgress1()
            parser.AddParsedSubObject(updateProgressControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim updatePanelControl As UpdatePanel = __BuildControlUpdHome()
            parser.AddParsedSubObject(updatePanelControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <iframe id=""ItemWiseSearch""  style=""display: none;""></iframe>" & vbCrLf & "    " & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As pharmacystore_quotationsupplierwise_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim headControl As HtmlHead = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim formControl As HtmlForm = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 406923968
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class

    ' Mono's HtmlSelect empties its options on every DataBind, even with no data source (ASP.NET keeps them):
    ' the repeater's type selects keep the options of their markup.
    Public Class RepeaterSelect
        Inherits HtmlSelect

        Protected Overrides Sub OnDataBinding(ByVal e As EventArgs)
            Dim parsed(Items.Count - 1) As ListItem
            Items.CopyTo(parsed, 0)
            MyBase.OnDataBinding(e)
            If DataSource Is Nothing Then Items.AddRange(parsed)
        End Sub
    End Class
End Namespace
