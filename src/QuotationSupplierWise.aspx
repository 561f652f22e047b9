<%@ page language="VB" AutoEventWireup="false" CodeFile="QuotationSupplierWise.aspx.vb" Inherits="PharmacyStore_QuotationSupplierWise" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head id="head" runat="server">
    <title>Item wise Search</title>
    <link href="../CSS/EMRStyle.css" rel="stylesheet" type="text/css" />
     <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
     <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet"
        type="text/css" />
        <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
   <link href="css/CommonStyles.css" rel="Stylesheet" type="text/css" />
    <script src="../jqueryui/js/jquery-1.9.1.js" type="text/javascript"></script>
    <script src="../jqueryui/jquery.table.addrow.js" type="text/javascript"></script>
    <script src="../jqueryui/jquery.table.addrow-1.0.0.js" type="text/javascript"></script>
    <script src="../jqueryui/jquery.multiselect.filter.min.js" type="text/javascript"></script>
    <script src="../jqueryui/jquery.multiselect.min.js" type="text/javascript"></script>
    <script src="../jqueryui/jquery-ui-1.10.0.custom.min.js" type="text/javascript"></script>
     <script src="../jqueryui/JSGrid/jsgrid.min.js" type="text/javascript"></script>
    <link href="../jqueryui/JSGrid/jsgrid-theme.min.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/JSGrid/jsgrid.min.css" rel="stylesheet" type="text/css" />
    <script src="../PharmacyStore/Script/QuotationSupplierWise.js?x=1234" type="text/javascript"></script>
    <script type="text/javascript">
        function Close() {
            if ('<%= HttpUtility.JavaScriptStringEncode(Request("Pagefrom")) %>' != '') {
                window.location.href = '<%= HttpUtility.JavaScriptStringEncode(Request("Pagefrom")) %>';
            } else {
                window.close();
            }
        }
    </script>
    <style>
        .divNormalMessage {
            background: url(/Images/divLoading.png) no-repeat;
            width: 175px;
            height: 74px;
            padding-left: 75px;
            padding-top: 8px;
            -webkit-border-radius: 5px;
            color: Gray;
            font-size: 15px;
            font-weight: bold;
            display: none;
            position: fixed;
            top: 48%;
            left: 48%;
            z-index: 1000;
        }
          #rptGrid th {
               text-align: left;         
           }
    </style>
</head>
<body>
    <form id="form1" runat="server" autocomplete="off">
    <div>
        <asp:ScriptManager ID="ScriptManager1" runat="server"  EnablePageMethods="true"  >
        </asp:ScriptManager>
        <asp:UpdateProgress ID="UpdateProgress1" AssociatedUpdatePanelID="UpdHome" runat="server">
            <ProgressTemplate>
               <div class="divNormalMessage" style="margin-top:0%;position: absolute;width: 88.2%;margin-left: 6%;">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel ID="UpdHome" runat="server">
            <ContentTemplate>
                <input type="hidden" id="hdnQtyDecimal" runat="server" />
                <div id="DivReasonDialog" runat="server" class="LGShadow LGBorder" visible="false" style="width: 32%; position: absolute;top:50%;left: 50%;
                    color: black;z-index:0; transform:translate(-50%,-50%);">            
                  <table style="width: 100%; height: 100%; border-collapse: collapse;">
                        <tr>
                            <td colspan="2" class="LYFtop" style="height: 20px;">
                                <table style="width: 100%;">
                                    <tr>
                                        <td style="width: 85%;">
                                            <b>Reason</b>
                                        </td>
                                        <td style="width: 15%; vertical-align: top; text-align: right;">
                                            <asp:ImageButton ID="btnResonDialogClose" Style="border:none;"
                                                runat="server" ImageUrl="../Img/whiteclose.png" />
                                        </td>
                                    </tr>
                                </table>
                            </td>
                        </tr>
                         <tr>
                            <td style="width: 3%;">
                            </td>
                            <td>
                                &nbsp;
                            </td>
                        </tr>
                        <tr>
                            <td>
                            </td>
                            <td style="width: 97%; height: 97%; vertical-align: top;">
                                <textarea id="txtReason" runat="server" class="Mandatory" style="width: 100%;"></textarea>
                            </td>
                        </tr>
                        <tr>
                            <td>
                            </td>
                            <td style="width: 97%; height: 97%; vertical-align: top;">
                                <input style="width: 14%;" id="BtnSaveEdit" class="NewButton" type="button" value="Save"
                                    runat="server" />
                            </td>
                        </tr>
                    </table>
                </div>
                <div id="DivDelete" runat="server" class="LGShadow LGBorder" visible="false" style="width: 32%; position: absolute; top: 50%; left: 50%;transform:translate(-50%,-50%); color: black;z-index:1;">
                    <table style="width: 100%; height: 100%; border-collapse: collapse;">
                        <tr>
                            <td colspan="2" class="LYFtop" style="height: 20px;">
                                <table style="width: 100%;">
                                    <tr>
                                        <td style="width: 85%;">
                                            <b>Reason</b>
                                        </td>
                                        <td style="width: 15%; vertical-align: top; text-align: right;">
                                            <asp:ImageButton Style="width: 18px; height: 26px;" ID="BtnDeletClose"
                                                runat="server" ImageUrl="../Img/whiteclose.png" />
                                        </td>
                                    </tr>
                                </table>
                            </td>
                        </tr>
                        <tr>
                            <td style="width: 3%;">
                            </td>
                            <td>
                                &nbsp;
                            </td>
                        </tr>
                        <tr>
                            <td>
                            </td>
                            <td style="width: 97%; height: 97%; vertical-align: top;">
                                <textarea id="txtDeleteReason" runat="server" class="Mandatory" style="width: 100%;"></textarea>
                            </td>
                        </tr>
                        <tr>
                            <td>
                            </td>
                            <td style="width: 97%; height: 97%; vertical-align: top;">
                                <input style="width: 14%;" id="btnDelete" class="NewButton" type="button" value="Delete"
                                    runat="server" />
                            </td>
                        </tr>
                    </table>
                </div>
                <table style="width: 100%; text-align: left; vertical-align: top" id="FullTable">
                    <tr>
                        <td style="width: 3%;">
                            <table style="width: 100%;">
                                <tr>
                                    <td style="width: 3%;">
                                    </td>
                                    <td style="width: 10%;">
                                        Quotation No
                                    </td>
                                    <td style="width: 20%;">
                                        <input type="text" id="txtQuotationNo" class="Mandatory ReadOnly" runat="server" style="width:90%;"
                                         readonly="" />
                                </td>
                                <td>
                                    Date
                                </td>
                                <td >
                                    <input type="text" id="txtDtae" style="width: 50%" runat="server" class="ReadOnly" readonly="" />
                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <asp:Label runat="server" ID="labSupplier">Supplier</asp:Label>
                                </td>
                                <td>
                                    <input type="text" id="txtSupplier" runat="server" autocomplete="off" autofocus style="width: 90%;"
                                        class="Mandatory" />
                                    <input type="hidden" id="hidSupplier" runat="server" />
                                </td>
                                <td>
                                    Quotation Type
                                </td>
                                <td>
                                    <select id="cmbQutationType" style="width: 52%;" runat="server">
                                            <option value="P">Permanent</option>
                                            <option value="T">Temporary</option>
                                        </select>
                                    </td>
                                </tr>
                                <tr>
                                    <td style="width: 3%;">
                                    </td>
                                    <td style="width: 10%;">
                                        Representative
                                    </td>
                                    <td style="width: 20%;">
                                        <input type="text" id="txtRepresentative" runat="server" style="width: 90%;" />
                                </td>
                                <td>
                                    Expiry Date
                                </td>
                                <td>
                                    <input type="text" id="txtExpiryDate" runat="server" style="width: 50%" readonly="" onclick="javascript:NewCal('txtExpiryDate','ddmmyyyy')"
                                            class="Mandatory" />
                                    </td>
                                </tr>
                                <input type="hidden" id="hdnModeSub" runat="server" />
                        <input type="hidden" id="hidTaxBasedOn" runat="server" />
                         <div id="div_medIssueList" runat="server" class="bedshift_popup_lft" style=" width: 100%;height:99%;padding:5px;box-sizing:border-box;">
                                  <asp:Repeater ID="RptQuotationItems" runat="server">
                                        <HeaderTemplate>
                               
                            
                            
                            
                            
                            
                            
                            
                            
                                        </HeaderTemplate>
                                        <ItemTemplate>

                                    <tr id="lstrow">
                                        <td style="width:3%;text-align:right;padding-right:2px;">
                                            <%#  Convert.ToString(Container.ItemIndex + 1)%>
                                             <input type="hidden" id="hdnslno" runat="server" value='<%#  Convert.ToString(Container.ItemIndex + 1)%>' />
                                        </td>
                                        <td style="width:18%;" title='<%# Eval("ITC_DESC") %>'>
                                            <input type="text" id="txtItemName" runat="server" value='<%#  Convert.ToString(Eval("ITC_DESC"))%>'
                                                readonly="" style="border: none;
                                                width: 90%; background-color: #F5F4F4;" />
                                            <input type="hidden" id="hidItemName" runat="server" value='<%#  Convert.ToString(Eval("ITC_DESC"))%>' />
                                            <input type="hidden" id="hidItemCode" runat="server" value='<%#  Convert.ToString(Eval("IT_CODE"))%>' />
                                             <input type="hidden" id="hidPreItCode" runat="server" value='<%#  Convert.ToString(Eval("PreItCode"))%>' />
                                        </td>
                                        <td style="width:5%;" title='<%# Eval("MFC_DESC") %>'>
                                            <input type="text" id="txtmanufname" runat="server" style="border: none; width: 90%; background-color: #F5F4F4;"
                                                readonly="" value='<%#  Convert.ToString(Eval("MFC_DESC"))%>' />
                                            <input type="hidden" id="hidManufName" runat="server" value='<%#  Convert.ToString(Eval("MFC_DESC"))%>' />
                                            <input type="hidden" id="hidmanufCode" runat="server" value='<%#  Convert.ToString(Eval("MF_CODE"))%>' />
                                        </td>
                                        <td style="width:7%;text-align: right;" title='<%# Eval("MCC_ALIAS") %>'>
                                            <input type="text" id="txtMedCatName" runat="server" style="border: none; background-color: #F5F4F4;
                                                width: 68%;" readonly=""  value='<%#  Convert.ToString(Eval("MCC_ALIAS"))%>'/>
                                            <input type="hidden" id="hidmedCatName" runat="server" value='<%#  Convert.ToString(Eval("MCC_ALIAS"))%>' />
                                            <input type="hidden" id="hidmedCatCode" runat="server" value='<%#  Convert.ToString(Eval("MC_CODE"))%>' />
                                        </td>
                                        <td style="width:5%;">
                                        <select id="cmbQtyType" runat="server" disabled="true" style="width: 5em;" class="Mandatory">
                                                <option value="B">Box</option>
                                                <option value="P">Pack</option>
                                                <option value="N">No</option>
                                            </select>
                                             <input type="hidden" id="hdnQtyType" runat="server" value='<%#  Convert.ToString(Eval("QtyType"))%>' />
                                        </td>
                                        <td style="width:7%;text-align: right;" title='<%# Eval("QUN_QTY") %>'>
                                            <input type="text" id="txtQuantity" runat="server" style="border: none; width: 90%; text-align: right;
                                                background-color: #F5F4F4;"  readonly=""     value='<%#  Convert.ToString(FormatQty(Eval("QUN_QTY")))%>' />
                                            <input type="hidden" id="hidQty" runat="server" value='<%#   Convert.ToString(FormatQty(Eval("QUN_QTY")))%>' />
                                        </td>
                                        
                                        <td style="width:5%;"><select id="cmbFreeType" runat="server" style="width: 5em;" disabled="true" class="Mandatory">
                                                    <option value="B">Box</option>
                                                    <option value="P">Pack</option>
                                                    <option value="N">No</option>
                                                </select>
                                            <input type="hidden" id="hdnFreeType" runat="server" value='<%#  Convert.ToString(Eval("FreeType"))%>' />
                                            </td>
                                        <td style="width:7%;text-align: right;" title='<%# Eval("QUN_FREEQTY") %>'>
                                            <input type="text" id="txtfreeQuantity" runat="server" style="border: none; width: 87%; background-color: #F5F4F4;
                                                text-align: right;"  readonly="" value='<%#  Convert.ToString(FormatQty(Eval("QUN_FREEQTY")))%>' />
                                            <input type="hidden" id="hidFreeQty" runat="server" value='<%#  Convert.ToString(FormatQty(Eval("QUN_FREEQTY")))%>' />
                                        </td>
                                        <td style="width:7%;text-align: right;" title='<%# Eval("QUN_RATE") %>' > 
                                            <input type="text" id="txtrate" runat="server" style="border: none; width: 80%; text-align: right;
                                                background-color: #F5F4F4;" readonly="" value='<%# formatRate(Eval("QUN_RATE")) %>' />
                                            <input type="hidden" id="hidRate" runat="server" value='<%# formatRate(Eval("QUN_RATE")) %>'/>
                                        </td>
                                        <td  style="width:7%;text-align: right;" title='<%# Eval("QUN_MRP") %>' >
                                            <input type="text" id="txtMrp" runat="server" style="border: none; width: 80%; text-align: right;
                                                background-color: #F5F4F4;" readonly="" value='<%#   formatRate(Eval("QUN_MRP")) %>' />
                                        </td>
                                        <td style="width:7%;text-align: right;" title='<%# Eval("TXC_DESC") %>'>
                                            <input type="text" id="txtTaxName" runat="server" style="border: none; background-color: #F5F4F4;
                                                width: 80%" readonly="" value='<%#  Eval("TXC_DESC") %>' />
                                            <input type="hidden" id="hidTaxName" runat="server" value='<%#  Eval("TXC_DESC") %>' />
                                            <input type="hidden" id="hidTaxid" runat="server" value='<%#  Eval("TX_CODE") %>' />
                                            <input type="hidden" id="hidTaxPurPercent" runat="server" value='<%#  Eval("TXN_PURPER") %>' />
                                            <input type="hidden" id="hidMrpTaxPercent" runat="server" value='<%#  Eval("TXN_MRPPER") %>' />
                                            <input type="hidden" id="hidTaxbased" runat="server" value='<%#  Eval("QUC_TAXONMRP") %>' />
                                            <input type="hidden" id="hidFreeQtyTax" runat="server" value='<%#  Eval("TXC_FREEQTYTAX") %>' />
                                        </td>
                                        <td style="width:7%;text-align: right;" title='<%# Eval("QUN_TAXAMT") %>'>
                                            <input type="text" id="taxAmount" runat="server" style="border: none; background-color: #F5F4F4;
                                                width: 80%; text-align: right;" readonly=""  value='<%#  FormatQty(Eval("QUN_TAXAMT")) %>' />
                                        </td>
                                        <td style="width:6%;text-align: right;" title='<%# Eval("QUN_DISPER") %>'>
                                            <input type="text" id="txtDiscPercent" runat="server" style="border: none; background-color: #F5F4F4;
                                                width: 58%; text-align: right;" readonly=""   value='<%#  FormatQty(Eval("QUN_DISPER")) %>' />
                                            <input type="hidden" id="hidDiscPercent" runat="server" value='<%#  FormatQty(Eval("QUN_DISPER")) %>' />
                                        </td>
                                        <td style="width:7%;text-align: right;" title='<%# Eval("DiscAmount") %>'>
                                            <input type="text" id="txtDiscAmount" runat="server" style="border: none; background-color: #F5F4F4;
                                                width: 80%; text-align: right;" readonly=""  value='<%#  FormatQty(Eval("DiscAmount")) %>' />
                                            <input type="hidden" id="hidDiscountAmount" runat="server" value='<%#  FormatQty(Eval("DiscAmount")) %>' />
                                        </td>
                                        <td class='' style="text-align: center;width:1%;">
                                            <asp:ImageButton ID="ImageButton1" runat="server" CssClass="NewButton" ImageUrl="../Img/Edit.png"
                                                Style="padding: 1px"  CommandName="EditRow" ToolTip="Edit Item"    CommandArgument='<%#  Convert.ToString(Container.ItemIndex + 1)%>' />
                                            <input type="hidden" id="hidSaved" runat="server" value='<%#  Eval("SAVED") %>' />
                                            <input type="hidden" id="hidRemoved" runat="server" value='<%#  Eval("REMOVED") %>' />
                                        </td>
                                        <td class='' style="text-align: center;width:1%;">
                                            <asp:ImageButton ID="imgDelete" runat="server" title="Clear"
                                                Style="padding: 1px;
                                                cursor: pointer;" CssClass="NewButton" ImageUrl="../Img/Clear.png" ToolTip="Delete Row"  CommandArgument='<%#  Convert.ToString(Container.ItemIndex + 1)%>'
                                                CommandName="DeleteRow" />
                                        </td>
                                    </tr>
                            </ItemTemplate>
                              <FooterTemplate>
                                <tr id="lstrow">
                                    <td style="width:3%;">
                                         <input type="hidden" id="hidslno" runat="server" />
                                    </td>
                                    <td style="width:18%;">
                                        <input type="text" id="txtItemName" runat="server" style="width: 90%;"
                                            onfocus="this.select()" class="Mandatory" />
                                        <input type="hidden" id="hidIpemName" runat="server" />
                                        <input type="hidden" id="hidItemCode" runat="server" />
                                         <input type="hidden" id="hidPreItCode" runat="server" />
                                    </td>
                                    <td style="width:5%;">
                                        <input type="text" id="txtmanufacturer" runat="server" readonly="" style="width: 90%;"
                                            onfocus="this.select()" class="ReadOnly Mandatory" />
                                        <input type="hidden" id="hidManufName" runat="server" />
                                        <input type="hidden" id="hidmanufCode" runat="server" />
                                    </td>
                                    <td style="width:7%;text-align: right;">
                                        <input type="text" id="txtmedCategory" runat="server" style="width: 68%;"
                                            onfocus="this.select()" readonly=""  class="ReadOnly Mandatory" />
                                        <input type="hidden" id="hidmedCatCode" runat="server" />
                                    </td>
                                    <td style="width:5%;">
                                        <select id="cmbQtyType" runat="server" style="width: 5em;" class="Mandatory">
                                            <option value="B">Box</option>
                                            <option value="P">Pack</option>
                                            <option value="N">No</option>
                                        </select>
                                    </td>
                                    <td style="width:7%;text-align: right;">
                                        <input type="text" id="txtQuantity" runat="server" onfocus="this.select()"
                                            style="text-align: right; width: 87%" onkeypress="return numOnly(event);" class="Mandatory" Value="<%# FormatQty(0) %>" />
                                    </td>
                                    <td style="width:5%;">
                                        <select id="cmbFreeType" runat="server" style="width: 5em;" class="Mandatory">
                                            <option value="B">Box</option>
                                            <option value="P">Pack</option>
                                            <option value="N">No</option>
                                        </select>
                                    </td>
                                    <td style="width:7%;text-align: right;">
                                        <input type="text" id="txtFreeQty" runat="server" onfocus="this.select()" style="text-align: right; width: 87%" onkeypress="return numOnly(event);" Value="<%# FormatQty(0) %>" />
                                    </td>
                                    <td style="width:7%;text-align: right;">
                                        <input type="text" id="txtRate" runat="server" onfocus="this.select()" style="text-align: right; width: 73%;" onkeypress="return numOnly(event);" class="Mandatory" Value="<%#  formatRate(0) %>" />
                                    </td>
                                    <td style="width:7%;text-align: right;" >
                                        <input id="txtMrp" runat="server" onkeypress="return numOnly(event);"
                                            type="text" style="width: 80%;
                                            text-align: right;" onfocusout="CheckMrp();" class="Mandatory" value="<%#  formatRate(0) %>" />
                                    </td>
                                    <td style="width:7%;text-align: right;">
                                        <input type="text" id="txtTax" runat="server" style="width: 80%" onfocus="this.select()" />
                                        <input type="hidden" id="hidTaxName" runat="server" />
                                        <input type="hidden" id="hidTaxid" runat="server" />
                                        <input type="hidden" id="hidTaxPurPercent" runat="server" />
                                        <input type="hidden" id="hidMrpTaxPercent" runat="server" />
                                        <input type="hidden" id="hidTaxbased" runat="server" />
                                        <input type="hidden" id="hidFreeQtyTax" runat="server" />
                                    </td>
                                    <td style="width:7%;text-align: right;">
                                        <input id="taxAmount" runat="server" class="ReadOnly" onfocus="this.select()"
                                            type="text" style="width: 80%;
                                            text-align: right;" readonly="" Value="<%# FormatQty(0) %>"  />
                                    </td>
                                    <td style="width:7%;text-align: right;">
                                        <input type="text" id="txtDiscPercent" onfocus="this.select()" runat="server"
                                            style="text-align: right; width: 58%;" onkeypress="return numOnly(event);"
                                            value="<%# FormatQty(0) %>" />
                                    </td>
                                    <td style="width:6%;text-align: right;">
                                        <input type="text" id="txtDiscountAmount" runat="server" onfocus="this.select()"
                                            style="width: 80%; text-align: right;" class="ReadOnly" readonly=""
                                            value="<%# FormatQty(0) %>" />
                                    </td>
                                    <td class="" style="text-align: center;width:1%;">
                                        <asp:ImageButton ID="imgAdd" runat="server" CommandName="AddRow"
                                            CssClass="NewButton" ImageUrl="../Img/OK.png" Style="padding: 1px" ToolTip="Add Item" />
                                            <input type="hidden" id="hidSaved" runat="server" />
                                            <input type="hidden" id="hidRemoved" runat="server" />

                                    </td>
                                    <td class="" style="text-align: center;width:1%;">
                                        <asp:ImageButton ID="ImageButton4" CommandName="ClearTxt"
                                            runat="server" CssClass="NewButton" ImageUrl="../Img/Clear.png" Style="padding: 1px"
                                            ToolTip="Clear" />
                                    </td>
                                </tr>
                                </tbody> 
                                </table>
                            </FooterTemplate>
                                  </asp:Repeater>
                             </div>
                                
                            </table>
                        </td>
                    </tr>
                     
                    <tr style="text-align: right;">
                      <td>
                      
                      <input type="button" id="CloseButton" name="BTNclose" class="NewButton" style="width: 100px; float: right;
                                margin-right: 5px;height:30px;" value=" Close[Alt+O] " runat="server" />
                      
                      
                      
                         
                        <input type="button" id="BtnDeleteQuo" name="btnSave" class="NewButton" style="width: 100px;height:30px; float: right;
                                margin-right: 5px;" value=" Delete[Alt+L] " runat="server" visible="false"/>
                          
                            <button id="btnSave" type="button" class="NewButton" style="width: 100px; float: right;
                                margin-right: 5px;height:30px;" runat="server">Save[Alt+S]</button>
                          <input type="button" id="BTNprint" runat="server" disabled="true" name="BTNprint"
                                class="NewButton" style="width: 100px; float: right;
                                margin-right: 5px;height:30px;" value=" Print[Alt+P] " />
                         <input type="button" id="BtnNew" name="" class="NewButton" style="width: 100px; float: right;
                                margin-right: 5px; height:30px;" value=" New[Alt+N] " runat="server" accesskey="N"/>
                        <input type="button" id="BtnViewTerms" name="BtnViewTerms" style="background-color: #fccd4d !important;"
                            class="SubButton" value=" View Supplier Terms and Conditions " runat="server" />
                        <input type="hidden" id="HidSupplierBasedItem" runat="server" />                   
                    <input type="hidden" id="hidQuotationSlno" runat="server" />
            </ContentTemplate>
        </asp:UpdatePanel>
        <iframe id="ItemWiseSearch"  style="display: none;"></iframe>
    
    </form>
</body>
</html>
