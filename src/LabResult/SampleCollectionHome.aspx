<%@ Page Language="VB" MasterPageFile="~/LabResult/LabResultHome.master"
    AutoEventWireup="false" CodeBehind="SampleCollectionHome.aspx.vb" Inherits="LR_SampleCollectionHome" %>

<asp:Content ID="Content1" ContentPlaceHolderID="MasterHead" runat="Server">
    <!-- _Included -->
    <script type="text/javascript" src="../UIComponents/Accordion/js/modernizrr.js"></script>
    <script type="text/javascript" src="../UIComponents/Accordion/js/jquery.cookie.js"></script>
    <script type="text/javascript" src="../UIComponents/Accordion/js/jquery.hoverIntent.minified.js"></script>
    <script type="text/javascript" src="../UIComponents/Accordion/js/jquery.dcjqaccordion.2.9.js"></script>
    <!-- JSON -->
    <script src="../Scripts/json2.js" type="text/javascript"></script>
    <script src="../Scripts/jquery.json-2.2.js" type="text/javascript"></script>
    <script src="../UI_data/Lab_data/scripts/IOButtonSlide.js" type="text/javascript"></script>
    <script src="../UI_Data/Lab_Data/scripts/SetWhere.js" type="text/javascript"></script>
    <script type="text/javascript" src="../ClientScript/toastr.js"></script>
    <script type="text/javascript" src="../ClientScript/tooltipster.js"></script>
    <script type="text/javascript" src="../UI_Data/Lab_Data/scripts/zebra-dialog.js"></script>
    <script type="text/javascript" src="../Scripts/JQuery.jSuggest.7.js"></script>
    <script type="text/javascript" src="../Scripts/JQuery.jresponse.js"></script>
    <link href="../ClientScript/toastr.css" rel="stylesheet" />
    <link href="../ClientScript/Tooltipster.css" rel="stylesheet" />
    <script type="text/javascript" src="../Scripts/jquery-ui.js"></script>
    <link rel="stylesheet" type="text/css" href="../UI_data/Lab_data/css/zebra-dialog.css" />
    <link href="../StyleSheet/jquery.jSuggest.td.css" rel="stylesheet" type="text/css" />
    <link href="../UI_Data/Lab_Data/Css/SetWhereStyle.css" rel="stylesheet" type="text/css" />
    <link href="../UI_data/Lab_data/Css/LabResultHome.css" rel="stylesheet" type="text/css" />
    <link href="../UI_data/Lab_Data/Css/NavigationMenu.css" rel="stylesheet" type="text/css" />
    <link href="../UI_data/Lab_data/Css/IOButton.css" rel="stylesheet" type="text/css" />
    <link href="Css/SampleCollectionhome.css" rel="stylesheet" type="text/css" />
    <script src="script/SampleCollectionHome.js" type="text/javascript"></script>
    <script type="text/javascript">
        var dur = '<%= HttpUtility.JavaScriptStringEncode(Request("DisplayToken")) %>';
        debugger
        if (dur == 'N')
            document.title = 'LabResult Home';
        else
            document.title = 'Sample Collection Token- LabResult Home';
    </script>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="DoctorContentPlaceHolder" runat="Server">
    <asp:UpdateProgress ID="divLoadMessage" runat="server" AssociatedUpdatePanelID="UpdatePanel1">
        <ProgressTemplate>
            <div class="divLoadStatus">
                Processing.. Please Wait...</div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <asp:UpdatePanel ID="UpdatePanel1" runat="server">
        <ContentTemplate>
            <input type="hidden" id="hidScrollHeight" runat="server" clientidmode="Static" />
            <input type="hidden" id="hidtrclicked" runat="server" value="N" clientidmode="Static" />
            <input type="hidden" id="hidCuripop" runat="server" />
            <div id="DivDate" runat="server" style="position: absolute; top: 67px; left: 22%; width: 39%;">
                <span id="" class="UserName" style="cursor: default; margin-left: 10px; font-size: 12px;
                    padding-right: 30px; font-weight: bold;">From</span>
                <input type="text" id="txtFdate" runat="server" name="txtFDate" style="width: 70px;
                    margin-left: 5px;" tabindex="1" class="datepick" maxlength="10" autocomplete="off" />
                <span id="" class="UserName" style="cursor: default; margin-left: 10px; font-size: 12px;
                    padding-right: 30px; font-weight: bold;">To</span>
                <input type="text" id="txtTdate" runat="server" name="txtTDate" style="width: 70px;
                    margin-left: 5px;" tabindex="2" class="datepick" maxlength="10" autocomplete="off" />
                <input type="button" id="btnshow" runat="server" class="NewButton" value="Show" />
            </div>
            <div id="DivContent" style="width: 100%;">
                <div id='DivDashBoardIP' class='LGShadow Heightclass'>
                    <div id="DivMainCont" runat="server">
                        <div style="width: 0%; float: left; margin: 8px; height: 66px;
                            margin-top: 10px; margin-left: 6px;">
                            <input type="text" class="serchclass" id="txtserpattype" runat="server" style="width: 45%;
                                    position: relative; margin-left: 2%;" placeholder="Patient Type" title="Patient Type" />
                            <input type="hidden" id="hidptype" runat="server" />
                            <asp:RadioButton ID="RadAll" runat="server" AutoPostBack="false" Style="display: none;"
                                GroupName="Type" />
                            <asp:RadioButton ID="RadIp" runat="server" AutoPostBack="false" Style="display: none;"
                                GroupName="Type" />
                            <asp:RadioButton ID="RadOP" runat="server" AutoPostBack="false" Style="display: none;"
                                GroupName="Type" />
                            <asp:RadioButton ID="RadVVIPSum" runat="server" GroupName="Type" Style="display: none;"
                                AutoPostBack="false" />
                            <asp:RadioButton ID="radVIPSum" runat="server" GroupName="Type" Style="display: none;"
                                AutoPostBack="false" />
                            <asp:RadioButton ID="radHPSum" runat="server" GroupName="Type" Style="display: none;"
                                AutoPostBack="false" />
                            <asp:RadioButton ID="radEmerg" runat="server" GroupName="Type" Style="display: none;"
                                AutoPostBack="false" />
                            <asp:RadioButton ID="radIPMain" runat="server" AutoPostBack="false" Style="display: none;"
                                GroupName="ALL" />
                            <asp:RadioButton ID="RadOPMain" runat="server" AutoPostBack="false" Style="display: none;"
                                GroupName="ALL" />
                            <asp:RadioButton ID="RadMainAll" runat="server" AutoPostBack="false" Style="display: none;"
                                GroupName="ALL" />
                        </div>
                        <div style="width: 21%; float: left; margin-left: 23px;">
                            Type <span id="TypeAllButton" runat="server" style="height: 22px; line-height: 22px;
                                    margin-top: 2px;" title="All" class="IOButtonLeft ActiveButton  ALL">All</span>
                            <span id="TypeIPButton" runat="server" style="width: 40px; height: 22px; line-height: 22px;
                                    margin-top: 2px;" title="In Patient" class="DPButtonMiddle ALL">IP</span> <span style="height: 22px; line-height: 22px; margin-top: 2px;"
                                    id="TypeOPButton" runat="server" title="In Patient" class="OIButtonRight ALL">OP</span>
                        </div>
                        
                        <div style="position: absolute; margin-left: 44%; width: 30%; float: left; margin-top: 5px;" id="divNStations" runat="server">
                            <span class="divNStations_lblText">Nurse Station</span>
                                    <div id="divNurstations" runat="server" class="LGShadow  divNurseStationSel"
                                        style="left: 9px;
                                        display: none;">
                                    </div>
                                    <input type="hidden" id="hidNurSations" runat="server" /></span>
                            </div>
                        <span class="divProcedures_lblText">Procedure Groups</span>
                        <div id="divNurseStationSel" runat="server" class="LGShadow  divNurseStationSel" style="left: 9px; display: none;">
                                    </div>
                                    <input type="hidden" id="hdnNSCode" runat="server" />
                        <div class="SetWhereBox">
                            <div class="SetWhereXL1">
                                <input type="text" id="txtBillID" runat="server" class="" pasteable="true" style="width: 14%;"
                                    placeholder="Bill# [Alt+1]" accesskey="1" maxlength="6" onblur="GetBIllNumber(this);" />
                                <input type="text" id="txtID" runat="server" class="" pasteable="true" style="width: 14%;"
                                    placeholder="Patient ID [Alt+2]" accesskey="2" maxlength="10" onblur="GetPatientNumber(this);" />
                                <input type="text" id="txtPatName" runat="server" maxlength="75" pasteable="true" style="width: 14%;"
                                    placeholder="Patient Name [Alt+3]" accesskey="3" class="" />
                                <input type="text" id="txtSeriveNo" runat="server" maxlength="15" pasteable="true"
                                    style="width: 14%;" placeholder="Service# [Alt+4]" accesskey="4" class="" />
                                <input type="text" id="txtmobileno" runat="server" maxlength="15" pasteable="true" style="width: 14%;"
                                    placeholder="Mobile No [Alt+5]" accesskey="5" class="" />
                                <asp:Image ID="btnSearch" runat="server" AccessKey="R" CssClass="NewButton" ImageUrl="~/img/search.png"
                                    onclick="SearchData();" Style="top: 8px;" ToolTip="Search [Alt+R]" />
                            </div>
                            <div id="DivToken" runat="server" style="width: 25%; float: right;margin-right: 9%;">
                                <label id="lblTokenHead" style ="font-weight:bold;">Last Token : </label>
                                <label id="lblToken" runat="server" style="font-weight:bold;"></label>                                               
                            </div>
                           
                             </div>
                            <div class="InnerHeight" style="overflow-y: auto; overflow-x: auto;">
                                <div id="BillDetails" runat="server">
                                </div>
                            </div>
                           
                       
                    </div>
                    <div id="divVvipReq" runat="server" class="SummaryCount vvipsub">
                                0</div>
                            <div class='SummaryNote vvipsub'>
                                VVIP Requests</div>
                        </div>
                        <div class='SummaryMain VIPSUM Type'>
                            <div id="divVipreq" runat="server" class="SummaryCount vipSub">
                                0</div>
                            <div class='SummaryNote vipSub Type'>
                                VIP Requests</div>
                        </div>
                        <div class='SummaryMain HPSUM Type'>
                            <div id="divHpReq" runat="server" class="SummaryCount HPSub">
                                0</div>
                            <div class='SummaryNote HPSub'>
                                High Priority Requests</div>
                        </div>
                        <div class='SummaryMain IPSUM Type'>
                            <div id="divIp" runat="server" class="SummaryCount IPSUB">
                                0</div>
                            <div class='SummaryNote IPSUB'>
                                IP Requests</div>
                        </div>
                        <div class='SummaryMain OPSUM Type'>
                            <div id="divOP" runat="server" class="SummaryCount OPSUB">
                                0</div>
                            <div class='SummaryNote OPSUB'>
                                OP Requests</div>
                        </div>
                        <div class='SummaryMain EmrgSum Type'>
                            <div id="divEmerg" runat="server" class="SummaryCount emrgSUB">
                                0</div>
                            <div class='SummaryNote emrgSUB'>
                                ER Requests</div>
                        </div>
                        <div class='SummaryMain'>
                            <div id="divtotReq" runat="server" class="SummaryCount">
                                0</div>
                    <div class='SummaryNote'>
                        Total Requests</div>
                </div>
            </div>
            <span id="VVIPCount" runat="server" class="Datacount" style="font-weight: bold; margin-top: -5px;
                            margin-left: -3px; padding-left: 5px;"></span><span id="VIPCount" runat="server"
                    class="Datacount" style="font-weight: bold; margin-top: -5px;
                            margin-left: -3px; padding-left: 5px;"></span><span id="HPCount" runat="server" class="Datacount"></span>
            <span id="DivIPCount" runat="server" class="Datacount"></span><span id="DivOpCount"
                runat="server" class="Datacount" style="margin-top: -19PX; margin-left: 9px;"></span>
            <span id="DivEmrgCount" runat="server" style="margin-top: -6PX;
                                margin-left: -4px;" class="Datacount"></span>
            <input type="button" id="btndummy" runat="server" style="display: none;" />
            
        </ContentTemplate>
    </asp:UpdatePanel>
</asp:Content>
