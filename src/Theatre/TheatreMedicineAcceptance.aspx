<%@ Page Language="vb" AutoEventWireup="false" CodeFile="TheatreMedicineAcceptance.aspx.vb" Inherits="Theatre_MedicineAcceptance" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title></title>
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />

    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
    <script src="../Script/jquery-1.7.1.min.js"></script>
    <script src="../Script/jquery-ui-1.8.16.custom.min.js"></script>
    <script type="text/javascript">

        $(document).ready(function () {

        });

        function ShowError(kind, message) {
            alert(kind + ': ' + message);
        }

        function LoadDetails(ctrl) {
            var slno = $(ctrl).closest('tr').find("#hidSlno").val();
            var ptno = $(ctrl).closest('tr').find("#hidPtno").val();
            var bmcSlno = $(ctrl).closest('tr').find("#hidBmcSlno").val();
            $(ctrl).closest('tr').find("input[id*='btnViewDetails']").click();

        }
    </script>
    <style type="text/css">
        .GridHeader
        {
            position: relative;
            top: expression(document.getElementById("divMedicineItem").scrollTop -2);
            left: auto;
        }
        .glbHdrTitleDiv
        {
            position: relative;
            top: auto;
            left: expression(document.getElementById("divMedicineItem").scrollLeft -2);
        }
        .collapse
        {
            background: url('../Image/Expand.png') repeat-y left;
        }
        .expand
        {
            background: url('../Image/Collapse.png') repeat-y left;
        }
        #resizable
        {
            width: 150px;
            height: 100px;
            padding: 0.5em;
        }
        #resizable h3
        {
            text-align: center;
            margin: 0;
        }
    </style>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="scripmanager1" runat="server">
        </asp:ScriptManager>
        <asp:UpdateProgress ID="UpdateProgress1" runat="server" AssociatedUpdatePanelID="UpdParameter">
            <ProgressTemplate>
                <div id="divLoadStatus" class="divLoadStatus" style="top: 4px">
                    Processing.. Please Wait...
                </div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel style="width: 100%;" ID="UpdParameter" runat="server">
            <ContentTemplate>
                <div>
                    <div>
                        <div class="container-fluid-5  bg-color PTop5">
                            <div class="col-xs-4">
                                <label class="control-label FontSize12">
                                    <b>Medicine Acceptance</b>
                                </label>
                            </div>
                            <div class="col-xs-8 PTop5 PBott3">
                                <input type="text" id="txtSearch" class="form_control_AutoSearch" placeholder="Search.."
                                    ondrop="return false;" />
                            </div>
                        </div>
                        <div class="container-fluid-5 PD5">
                            <div class="col-xs-6 bg-light-blue">
                                <div>
                                    <div>
                                    <asp:Repeater ID="RptMedAcept" runat="server">
                                    <HeaderTemplate>
                                        <table class="table_body_contaner" style="border-collapse: collapse;">
                                            <thead>
                                                <tr style="text-align: left;" class="GridHeader">
                                                    <th style="width: 5%;">
                                                        <label class="glbHdrTitleDiv">
                                                            S.No
                                                        </label>
                                                    </th>
                                                    <th style="width: 10%;">
                                                        <label class="glbHdrTitleDiv">
                                                            BillNo
                                                        </label>
                                                    </th>
                                                    <th style="width: 10%;">
                                                        <label class="glbHdrTitleDiv">
                                                            Date
                                                        </label>
                                                    </th>
                                                    <th style="width: 25%;">
                                                        <label class="glbHdrTitleDiv">
                                                            From Store
                                                        </label>
                                                    </th>
                                                    <th style="width: 10%;">
                                                        <label class="glbHdrTitleDiv">
                                                            Acc_Date
                                                        </label>
                                                    </th>
                                                    <th style="width: 10%; padding-left: 10px;">
                                                        <label class="glbHdrTitleDiv">
                                                            PTNO
                                                        </label>
                                                    </th>
                                                    <th style="width: 20%;">
                                                        <label class="glbHdrTitleDiv">
                                                            PTNAME
                                                        </label>
                                                    </th>
                                                    <th style="width: 8%;">
                                                        <input type="checkbox" id="ChkConfirm" />
                                                    </th>
                                                    <th style="display: none;">
                                                        <label class="glbHdrTitleDiv">
                                                            View
                                                        </label>
                                                        &nbsp;
                                                    </th>
                                                </tr>
                                            </thead>
                                            <tbody>
                                    </HeaderTemplate>
                                    <ItemTemplate>
                                        <tr id="TrRow" runat="server" class="TbRow">
                                            <td style="width: 5%;" runat="server" onclick="LoadDetails(this);">
                                                <%# Container.ItemIndex + 1 %>
                                                <input id="hidSlno" type="hidden" runat="server" value='<%# Container.ItemIndex + 1 %>' />
                                            </td>
                                            <td style="width: 10%;" runat="server" onclick="LoadDetails(this);">
                                                <%# Container.DataItem("BM_NO") %>
                                                <input id="hidBmcSlno" type="hidden" runat="server" value='<%# Container.DataItem("BMC_SLNO") %>' />
                                                <input id="hidDrSlno" type="hidden" runat="server" value='<%# Container.DataItem("DR_SLNO") %>' />
                                            </td>
                                            <td style="width: 10%;" runat="server" onclick="LoadDetails(this);">
                                                <%# CDate(Container.DataItem("BMD_DATE")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) %>
                                            </td>
                                            <td style="width: 25%;" runat="server" onclick="LoadDetails(this);">
                                                <%# Container.DataItem("Pharmecy") %>
                                            </td>
                                            <td style="width: 10%;" runat="server" onclick="LoadDetails(this);">
                                                <%# CDate(Container.DataItem("DRD_DATE")).ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture) %>
                                            </td>
                                            <td style="width: 10%; padding-left: 10px;" runat="server" onclick="LoadDetails(this);">
                                                <%# Container.DataItem("PT_NO") %>
                                                <input id="hidPtno" type="hidden" runat="server" value='<%# Container.DataItem("PT_NO") %>' />
                                            </td>
                                            <td style="width: 20%;" runat="server" onclick="LoadDetails(this);">
                                                <%# Container.DataItem("HOC_PTNAME") %>
                                            </td>
                                            <td style="width: 8%;" runat="server">
                                                <input type="checkbox" id="ChkConfirm" runat="server" />
                                            </td>
                                            <td style="display: none;" runat="server">
                                                <asp:Button ID="btnViewDetails" runat="server" CommandName="View" CommandArgument='<%# Container.DataItem("BMC_SLNO") %>' />
                                            </td>
                                        </tr>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </tbody>
                                    </table>
                                    </FooterTemplate>
                                    </asp:Repeater>
                                        <div>
                                            <div class="glbSearchFooterCss">
                                                <ul class="pagination" id="Pagination">
                                                </ul>
                                            </div>
                                        </div>
                                    </div>
                                </div>
                            </div>
                            <div class="col-xs-6 padding-right-0 PL5">
                                <div class="container-fluid-5">
                                    <div class="panel panel-default graph">
                                        <div class="panel-heading tableCaptionCss">
                                            <label>
                                                Medicines Details</label>
                                        </div>
                                        <div class="panel-body" style="height: 350px;">
                                            <div>
                                    <asp:Repeater ID="rptMedDetails" runat="server">
                                    <HeaderTemplate>
                                        <table class="table_body_contaner" style="border-collapse: collapse;">
                                            <thead>
                                                <tr style="text-align: left;" class="GridHeader">
                                                    <th style="width: 5%;">
                                                        <label class="glbHdrTitleDiv">
                                                            S.No
                                                        </label>
                                                    </th>
                                                    <th style="width: 25%;">
                                                        <label class="glbHdrTitleDiv">
                                                            Items
                                                        </label>
                                                    </th>
                                                    <th style="width: 15%;">
                                                        <label class="glbHdrTitleDiv">
                                                            BatchNo
                                                        </label>
                                                    </th>
                                                    <th style="width: 15%;">
                                                        <label class="glbHdrTitleDiv">
                                                            Expiry
                                                        </label>
                                                    </th>
                                                    <th style="width: 15%;">
                                                        <label class="glbHdrTitleDiv">
                                                            Quantity
                                                        </label>
                                                    </th>
                                                    <th style="width: 15%; text-align: right">
                                                        <label class="glbHdrTitleDiv">
                                                            Amount
                                                        </label>
                                                    </th>
                                                    <th style="width: 8%; text-align: right;">
                                                    </th>
                                                </tr>
                                            </thead>
                                            <tbody>
                                    </HeaderTemplate>
                                    <ItemTemplate>
                                        <tr>
                                            <td style="width: 5%;">
                                                <%# Container.ItemIndex + 1 %>
                                                <input id="hidSlno" type="hidden" runat="server" value='<%# Container.ItemIndex + 1 %>' />
                                            </td>
                                            <td style="width: 25%;">
                                                <%# Container.DataItem("ITC_DESC") %>
                                            </td>
                                            <td style="width: 15%;">
                                                <%# Container.DataItem("MCC_ALIAS") %>
                                            </td>
                                            <td style="width: 15%;">
                                                <%# Container.DataItem("ITC_BATCHNO") %>
                                            </td>
                                            <td style="width: 15%;">
                                                <%# CDate(Container.DataItem("ITD_EXPDATE")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) %>
                                            </td>
                                            <td style="width: 15%; text-align: right">
                                                <%# Container.DataItem("BDN_QTY") %>
                                            </td>
                                            <td style="width: 8%; text-align: right;">
                                                <%# FormatNumber(Container.DataItem("ITN_MRP"), Convert.ToInt32(hdndecimalcount.Value)) %>
                                            </td>
                                        </tr>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </tbody>
                                    </table>
                                    </FooterTemplate>
                                    </asp:Repeater>
                                            </div>
                                        </div>
                                    </div>
                                </div>
                            </div>
                        </div>
                    </div>
                    <input type="button" id="btnSave" runat="server" style="height: 30px; width: 110px;" value="Save [Alt+S]" title="Save" class="NewButton  BtnStyle" accesskey="S" />
                    <input type="button" id="CloseButton" runat="server" style=" height: 30px; width: 110px;" value="Close [Alt+O]" title="Close" class="NewButton  BtnStyle" accesskey="O" />
                    <input type="hidden" id="hdndecimalcount" runat="server" value="0" />
                    <input type="hidden" id="hdnFocus" runat="server" value="input[aria-controls='tblMedAcept']" />
                </div>
            </ContentTemplate>
        </asp:UpdatePanel>
    </form>
</body>
</html>
