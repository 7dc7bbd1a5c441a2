<%@ Page AutoEventWireup="false" Inherits="TSWebClient.frmTime" %>
<!DOCTYPE html>
<html>
<head>
  <title>Server Time</title>
</head>
<body>
  <form id="frmTime" runat="server">
    <table>
      <tr><th></th><th>UTC</th><th>Local</th></tr>
      <tr><td>Time</td><td><asp:TextBox ID="txtTimeUTC" runat="server" /></td><td><asp:TextBox ID="txtTimeLocal" runat="server" /></td></tr>
      <tr><td>Serial</td><td><asp:TextBox ID="txtSerialUTC" runat="server" /></td><td><asp:TextBox ID="txtSerialLocal" runat="server" /></td></tr>
      <tr><td>Integer</td><td><asp:TextBox ID="txtIntUTC" runat="server" /></td><td><asp:TextBox ID="txtIntLocal" runat="server" /></td></tr>
      <tr><td>Date-time stamp</td><td><asp:TextBox ID="txtDTSUTC" runat="server" /></td><td><asp:TextBox ID="txtDTSLocal" runat="server" /></td></tr>
    </table>
    <asp:Button ID="btnGetTime" runat="server" Text="Get Time" />
    <p><%= CodeVersion %></p>
  </form>
</body>
</html>
