<%@ Page AutoEventWireup="false" Inherits="vbErrorPageSnippet.WebForm1" %>
<!DOCTYPE html>
<html>
<head><title>Error pages</title></head>
<body>
  <form id="Form1" runat="server">
    <asp:Button ID="butGeneralError" runat="server" Text="General error" />
    <asp:Button ID="butServerError" runat="server" Text="Server error" />
    <asp:Button ID="butAuthorizationError" runat="server" Text="Authorization error" />
    <asp:Button ID="butBadLink" runat="server" Text="Bad link" />
  </form>
</body>
</html>
