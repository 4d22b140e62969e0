<%@ Page Language="C#" AutoEventWireup="false" CodeBehind="mailfaxreceipt.aspx.vb" Inherits="mobile_CydeTec_user_mailfaxreceipt" %>
<html>
<head runat="server"><title></title></head>
<body>
<form id="form1" runat="server">
<p><asp:Label ID="lnkPrintPage" runat="server" Text="Print this page" /></p>
<p><asp:Label ID="lblBarCode" runat="server" /> <asp:Image ID="imgBarCode" runat="server" /></p>
<p>Fax: <asp:Label ID="lblFaxNumber" runat="server" /></p>
<p>PO Box: <asp:Label ID="lblPoBox" runat="server" /></p>
<p>Promotion number: <asp:Label ID="lblObsaliaPromoNumber" runat="server" /></p>
<p>First name: <asp:Label ID="lblFName" runat="server" /></p>
<p>Last name: <asp:Label ID="lblLName" runat="server" /></p>
<p>Address: <asp:Label ID="lblAddress" runat="server" /></p>
<p>City: <asp:Label ID="lblCity" runat="server" /></p>
<p>State: <asp:Label ID="lblState" runat="server" /></p>
<p>Zip code: <asp:Label ID="lblZipcode" runat="server" /></p>
<p>Phone: <asp:Label ID="lblPhone" runat="server" /></p>
<p>Vehicle year: <asp:Label ID="lblVehicleYear" runat="server" /></p>
<p>Vehicle make: <asp:Label ID="lblVehicleMake" runat="server" /></p>
<p>Vehicle model: <asp:Label ID="lblVehicleModel" runat="server" /></p>
<p>Tire model: <asp:Label ID="lblTireModel" runat="server" /></p>
<p>Tire size: <asp:Label ID="lblTireSize" runat="server" /></p>
<p>Submission type: <asp:Label ID="lblSubmissionType" runat="server" /></p>
<p><asp:Label ID="Label5" runat="server" /></p>
<table>
<tr id="trSurvey1" runat="server"><td>Tell us about your experience.</td></tr>
<tr id="trSurvey2" runat="server"><td><asp:Button ID="btnSurvey" runat="server" Text="Take the survey" OnClick="btnSurvey_Click" /></td></tr>
</table>
</form>
</body>
</html>
