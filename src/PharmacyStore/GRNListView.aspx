<%@ Page Language="VB" AutoEventWireup="false" CodeFile="GRNListView.aspx.vb" Inherits="PharmacyStore_GRNListView" MasterPageFile="~/PharmacyStore/PharmacyStore.master" Title="" EnableEventValidation="false" %>
<%@ Import Namespace="Resources.ResourceManager" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Masterhead" runat="Server">
    <script src="../js/jquery.blockUI.js" type="text/javascript"></script>
    <script src="../js/Validations.js" type="text/javascript"></script>
    <script src="../js/GRNListView.js?v=5" type="text/javascript"></script>
    <script type="text/javascript">
        if (typeof document.addEventListener === "undefined" || hidden === undefined) {
            console.log("This demo requires a browser, such as Google Chrome or Firefox, that supports the Page Visibility API.");
        } else {
            // Handle page visibility change
            document.addEventListener(visibilityChange, handleVisibilityChange, false);

            // When the page is visible get the CounterList
            function handleVisibilityChange() {
                if (!document[hidden]) {
                    $('#btnCounterChange').click();
                } else {
                }
            }
            $(document).ready(function () {
                GetSearchDate('<%=HttpUtility.JavaScriptStringEncode(Request("BlockAdd"))%>', '<%=DateTime.Today.ToString("dd MMM yyyy")%>');

            $('#txtSelectedDate').val('<%=DateTime.Today.ToString("dd/MM/yyyy")%>');
                ConfirmMsger('<%=Session("StoreCounter")%>');
            });

        }
    </script>

</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="DoctorContentPlaceHolder" runat="Server">
    <div id="divLoadStatus" class="divLoadStatus" style="display: none;">
        Refreshing....
    </div>
    <asp:UpdateProgress ID="UpdateProgress1" runat="server" AssociatedUpdatePanelID="UpdatePanel2">
        <ProgressTemplate>
            <div style="top: 30px;" class="divNormalMessage">
                Processing.. Please Wait...
            </div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <asp:UpdatePanel ID="UpdatePanel2" runat="server">
        <ContentTemplate>
            <input id="btnCounterChange" runat="server" style="display: none;" />
            <div id="DivSerach"  style="position: absolute;margin-left: 274px;margin-top: -37px;width: auto;" >
                <input type="hidden" id="hdnseltype" runat="server" value="GRN" />
                <span id="Span1" runat="server" class="UserName" style="cursor: default; margin-left: 10px; padding-right: 25px;">From</span>
                <input type="text" onclick="javascript: NewCal('DoctorContentPlaceHolder_txtFrmDate', 'ddmmyyyy')" readonly
                    style="width: 70px;" id="txtFrmDate" runat="server" />
                <span id="Span2" runat="server" class="UserName" style="cursor: default; margin-left: 10px; padding-right: 25px;">To</span>
                <input type="text" onclick="javascript: NewCal('DoctorContentPlaceHolder_txtToDate', 'ddmmyyyy')" readonly
                    style="width: 70px;" id="txtToDate" runat="server" />
                <input id="btnShow" runat="server" class="NewButton" tabindex="3" accesskey="R" style="width: 100px; height: 26px; margin-left: 6px;"
                    type="button" value="Search [Alt+R]" />
            </div>
            <div class="content_form_header" style="padding-right: 0px;">
                <h1 id="titleGRN" runat="server" style="display: flex;">GRN</h1>
                    <table style="width:100%; border-collapse: collapse; margin-right:18px;height:26px;table-layout:fixed">
                        <tr>
                            <td style="width:44%; padding-left:18px;">
                                <input type="text" id="txtItemSearch" runat="server" placeholder="Search Item" />
                            </td>
                            <td style="width:56%; text-align: right;">
                                            Supplier
                                            <input type="text" id="txtsup" runat="server" placeholder="Supplier" style="width: 18%;" />
                                            GRN#
                                            <input id="txtgrnno" runat="server" autocomplete="off"  style="width: 7%;" type="text" placeholder="GRN#" onblur="GetNumber(this,6);"/>
                                            PO#
                                            <input id="txtsearch" runat="server" autocomplete="off" style="width: 7%;" type="text" onblur="GetNumber(this,6);" placeholder="PO#" />
                                            <input type="hidden" id="hdnItemcode" runat="server" />
                                            <input type="hidden" id="hdnsucode" runat="server" />
                                        </td>
                                    </tr>
                                </table>
                            </div>
                      
                        <input type="button" id="btnGRNSearch" runat="server" style="display: none;" />
                        <input type="button" id="btnTempGRNSearch" runat="server" style="display: none;" />
                  
                        
                  
                            <div class="cssNoContent" id="infodiv" runat="server" style="margin-top: 59px; display: block">
                                No Data Found !
                            </div>
                            <div id="DivContentClaims" runat="server" style=" height: 100%; margin-top: 4px; background-position: center; overflow: auto; background-repeat: no-repeat; width: auto;">
                                <div id="divRpt" runat="server">
                                    <asp:Repeater ID="rptGRNList" runat="server" Visible="true">
                                        <HeaderTemplate>
                                        <div style="height: 92%;">
                                            <table class="table" id="tbltbody" style="width: 100%;table-layout: fixed;">
                                                <thead>
                                                    <tr>
                                                        <th style="width: 3%;text-align: center;">#</th>
                                                        <th style="width: 5%;text-align: left;">SL#</th>
                                                        <th style="width: 15%;text-align: left;">ENTRY TYPE</th>
                                                        <th style="width: 15%;text-align: left;">SUPPLIER LOCATION</th>
                                                        <th style="width: 5%;text-align: left;">DATE</th>
                                                        <th style="width: 10%;text-align: left;">BILL#</th>
                                                        <th style="width: 16%;text-align: left;">PAYMENT TYPE</th>
                                                        <th style="width: 8%;text-align: right;">BILL AMT</th>
                                                        <th style="width: 8%;text-align: right;">VAT</th>
                                                        <th style="width: 8%;text-align: right;">OTHER AMT</th>
                                                        <th style="width: 9%;text-align: right;">CESS</th>
                                                        <th style="width: 10%;text-align: right;padding-right:10px;">DISCOUNT</th>
                                                        <th style="width: 13%;text-align: left;">LOCATION</th>
                                                        <th style="width: 5%;text-align: left;">STATUS</th>
                                                        <th style="width: 2%;text-align:center;">EDIT</th>
                                                        <th id="thPrint" runat="server" style="width: 2%; text-align: center;"></th>
                                                    </tr>
                                                </thead><tbody>
                                        </HeaderTemplate>
                                        <ItemTemplate>
                                            <tr>
                                                <td style="width: 3%; text-align: left;">
                                                    <%# Container.ItemIndex + 1 %>
                                                </td>
                                                <td style="width: 5%; text-align: left;">
                                                    <%# Container.DataItem("PU_NO") %>
                                                </td>
                                                <td style="width: 15%; text-align: left;max-width: 100px; text-overflow: ellipsis;" title=' <%# Container.DataItem("SUC_NAME") %>'>
                                                    <%# Container.DataItem("SUC_NAME") %>
                                                </td>
                                                <td style="text-align: left; width: 5%;">
                                                    <%# IIf(Container.DataItem("PUC_TYPE") = "R", "Credit", "Cash") %>
                                                </td>
                                                <td style="text-align: left; width: 10%;">
                                                    <%# TrimString(Container.DataItem("PUC_BILLNO")) %>
                                                </td>
                                                <td style="width: 5%; text-align: left;">
                                                    <%# New GenFunction().GetDateString(Container.DataItem("PUD_BILLDATE"), "dd/MM/yyyy") %>
                                                </td>
                                                <td style="width: 8%; text-align: right;" class="roundIt">
                                                    <%# TrimString(Container.DataItem("PUN_AMOUNT")) %>
                                                </td>
                                                <td style="width: 8%; text-align: right;" class="roundIt">
                                                    <%# TrimString(Container.DataItem("PUN_TAX")) %>
                                                </td>
                                                <td style="width: 8%; text-align: right;" class="roundIt">
                                                    <%# TrimString(Container.DataItem("PUN_OTHRAMT")) %>
                                                </td>
                                                <td style="width: 8%; text-align: right;" class="roundIt">
                                                    <%# TrimString(Container.DataItem("PUN_CESS")) %>
                                                </td>
                                                <td style="width: 8%; text-align: right; padding-right: 10px;" class="roundIt">
                                                    <%# Container.DataItem("PUN_CASHDISCOUNT") %>
                                                </td>
                                                <td style="width: 5%; text-align: left; ">
                                                    <%# Container.DataItem("usc_name") %>
                                                </td>
                                                <td style="width: 5%; text-align: left;">
                                                    <div title='Cancelled GRN' <%# IIf(Container.DataItem("PUC_CANCEL") = "Y", "", "style='display:none;'") %>
                                                        class=" Cancel Legend LGShadow">
                                                        CN
                                                    </div>
                                                    <div title='<%# Container.DataItem("GRNStatus") %>' <%# IIf(Container.DataItem("PUC_CANCEL") = "N" And LCase(Container.DataItem("GRNStatus")) <> "editable", "", "style='display:none;'") %>
                                                        class=" Approved Legend LGShadow">
                                                        AD
                                                    </div>
                                                    <div title='GRN Posted into FA' <%# IIf(Container.DataItem("PUC_CANCEL") = "N" And LCase(Container.DataItem("GRNStatus")) = "cannot edit grn already posted into fa", "", "style='display:none;'") %>
                                                        class=" FA Legend LGShadow ">
                                                        FA
                                                    </div>

                                                </td>
                                                <td style="width: 3%;">
                                                    
                                                    <asp:ImageButton ID="IMGedit" Style="padding: 1px;width:16px;" runat="server" CssClass="NewButton" ImageUrl='<%# IIf(LCase(Container.DataItem("GRNStatus")) = "editable", "../Img/Edit.png", "../img/view.png") %>' ToolTip='<%# IIf(LCase(Container.DataItem("GRNStatus")) = "editable", "Edit GRN", "Click to View") %>' CommandName='<%# IIf(LCase(Container.DataItem("GRNStatus")) = "editable", "EditRow", "View") %>' CommandArgument='<%# Container.DataItem("PUC_SLNO") %>' />
                                                    
                                        <input type="hidden" id="hidStatus" runat="server" value='<%# Container.DataItem("GRNStatus") %>' />
                                                </td>
                                                <td id="tdPrint" runat="server" style="width: 2%; text-align: center;">
                                                    <img src="../img/Tool-Print.png"  id="btnPrint" style="padding:1px;" class="btnPrint NewButton"   title="Print" data-pucslno='<%# Container.DataItem("PUC_SLNO") %>' />
                                                </td>
                                            </tr>
                                        </ItemTemplate>
                                        <FooterTemplate>
                                            </tbody></table>
                                        </FooterTemplate>
                                    </asp:Repeater>
                                    <input type="hidden" id="hdnGRNeditRight" runat="server" value="" />
                                    <input type="hidden" id="hdnGRNPrint" runat="server" value="" />
                                </div>
                            </div>
                            <div id="divTempGRNList" runat="server" style="height: 100%; margin-top: 4px; background-position: center; overflow: auto; background-repeat: no-repeat; width: auto; display: flex;">
                                <div id="divRptTempGrn" runat="server" style="width: 100%;">
                                    <asp:Repeater ID="rptTempGRNList" runat="server" Visible="true">
                                        <HeaderTemplate>
                                        <div style="height: 92%; width: 90%;">
                                            <table class="table" id="tbltempgrnbody" style="table-layout: fixed;">
                                                <thead>
                                                    <tr>
                                                        <th style="width: 3%;text-align: center;">#</th>
                                                        <th style="width: 5%;">SL#</th>
                                                        <th style="width: 10%;">GRN Date</th>
                                                        <th style="width: 15%;">Supplier</th>
                                                        <th style="width: 10%;">Delivery Date</th>
                                                        <th style="width: 15%;">Delivery Note</th>
                                                        <th style="width: 10%;">GRN Amount</th>
                                                        <th style="width: 10%;">Location</th>
                                                        <th style="width: 5%;">Status</th>
                                                        <th style="width: 5%;text-align: center;">Edit</th>
                                                    </tr>
                                        </HeaderTemplate>
                                        <ItemTemplate>
                                            <tr>
                                                <td style="width: 5%; text-align: left;">
                                                    <%# Container.ItemIndex + 1 %>
                                                </td>
                                                <td style="width: 10%; text-align: left;">
                                                    <%# Container.DataItem("GR_NO") %>
                                                </td>
                                                <td style="width: 10%; text-align: left;">
                                                    <%# New GenFunction().GetDateString(Container.DataItem("GRD_DATE"), "dd/MM/yyyy") %>
                                                </td>
                                                <td style="width: 15%; text-align: left; max-width: 150px; text-overflow:ellipsis;">
                                                    <%# Container.DataItem("SUC_NAME") %>
                                                    
                                                </td>
                                                <td style="width: 10%; text-align: left; ">
                                                    <%# New GenFunction().GetDateString(Container.DataItem("GRD_DELDATE"), "dd/MM/yyyy") %>
                                                </td>
                                                <td style="width: 10%; text-align: left; ">
                                                    <%# Container.DataItem("GRC_DELNO") %>
                                                </td>
                                                <td style="width: 10%; text-align: right; padding-right: 10px;" class="roundIt">
                                                    <%# TrimString(Container.DataItem("GRN_AMOUNT")) %>
                                                </td>
                                                <td style="width: 10%; text-align: left; ">
                                                    <%# Container.DataItem("usc_name") %>
                                                </td>
                                                <td style="width: 5%; text-align: left; ">
                                                    <div title='Cancelled GRN' <%# IIf(Container.DataItem("GRC_CANCEL") = "Y", "", "style='display:none;'") %>
                                                        class=" Cancel Legend LGShadow">
                                                        CN
                                                    </div>
                                                    <div title='Closed GRN' <%# IIf(Container.DataItem("GRC_CLOSED") = "Y", "", "style='display:none;'") %>
                                                        class=" Close Legend LGShadow">
                                                        CL
                                                    </div>
                                                </td>
                                                <td style="width: 5%;">
                                                    <asp:ImageButton ID="IMGedit" Style="padding: 1px; margin-top: 1px;" runat="server" ImageUrl='<%# IIf(Container.DataItem("GRC_CANCEL") = "N" And Container.DataItem("GRC_CLOSED") = "N", "../Img/Edit.png", "../img/view.png") %>' ToolTip='<%# IIf(Container.DataItem("GRC_CANCEL") = "N" And Container.DataItem("GRC_CLOSED") = "N", "Edit Temp GRN", "Click to View") %>'
                                                        CommandName='<%# IIf(Container.DataItem("GRC_CANCEL") = "N" And Container.DataItem("GRC_CLOSED") = "N", "EditRow", "View") %>'
                                                        CssClass='<%# IIf(Container.DataItem("GRC_CANCEL") = "N" And Container.DataItem("GRC_CLOSED") = "N", "NewButton btnEdit", "NewButton btnEdit1") %>' data-GrcSlNo='<%# Container.DataItem("grc_slno") %>' CommandArgument='<%# Container.DataItem("grc_slno") %>' />
                                                    
                                                    
                                        <input type="hidden" id="hidtempGRNStatus" runat="server" value='<%# Container.DataItem("GRC_CLOSED") %>' />

                                                </td>
                                            </tr>
                                        </ItemTemplate>
                                        <FooterTemplate>
                                            </tbody></table>
                                        </FooterTemplate>
                                    </asp:Repeater>
                                    <input type="hidden" id="Hidden1" runat="server" value="" />
                                </div>
                            </div>
                     
                        <input type="hidden" id="hdnGRNId" value="" runat="server" />
                        <input type="hidden" id="hdnInveDecimal" value="" runat="server" />
            <div class="content_body">
                <div class="content_body_entry_form">
                    <div class="SummaryCount Canceled" id="divCancelled" runat="server">
                        0
                    </div>
                    <div class='SummaryNote Canceled'>
                        Cancelled GRN
                    </div>
                    <asp:RadioButton ID="radCancelled" GroupName="Summary" Style="display: none;" runat="server" />
                </div>
                
                <div id="DivTot" class='SummaryMain'>
                    <div class='SummaryCount Total' id="divtotReq" runat="server">
                        0
                    </div>
                    <div class='SummaryNote Total'>
                        <b class='DocName'>Total GRN</b>
                    </div>
                    <asp:RadioButton ID="radTotal" GroupName="Summary" Style="display: none;" runat="server" />
                    <input type="hidden" id="hdnTotTxt" value="" runat="server" />
                    <input type="button" style="margin-right: -14px;margin-top: -1px;height: 28px;" id="btnNew" runat="server" class="NewButton eventNew" value="Add New [Alt+N]" />
                    </div>
            </div>
        </ContentTemplate>
    </asp:UpdatePanel>
</asp:Content>
