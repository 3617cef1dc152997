<%@ Page AutoEventWireup="false" Inherits="TSWebClient.frmTime" %>
<!DOCTYPE html>
<html>
<head><title>Server Time</title></head>
<body>
  <form id="frmTime" runat="server">
    <table>
      <tr><th></th><th>UTC</th><th>Local</th></tr>
      <tr><th>Time</th><td><asp:TextBox id="txtTimeUTC" runat="server" /></td><td><asp:TextBox id="txtTimeLocal" runat="server" /></td></tr>
      <tr><th>Serial</th><td><asp:TextBox id="txtSerialUTC" runat="server" /></td><td><asp:TextBox id="txtSerialLocal" runat="server" /></td></tr>
      <tr><th>Integer</th><td><asp:TextBox id="txtIntUTC" runat="server" /></td><td><asp:TextBox id="txtIntLocal" runat="server" /></td></tr>
      <tr><th>DTS</th><td><asp:TextBox id="txtDTSUTC" runat="server" /></td><td><asp:TextBox id="txtDTSLocal" runat="server" /></td></tr>
    </table>
    <asp:Button id="btnGetTime" runat="server" Text="Get Time" />
    <p>Code version: <%= CodeVersion %></p>
  </form>
</body>
</html>
