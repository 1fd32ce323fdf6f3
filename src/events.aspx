<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="events.aspx.vb" Inherits="LondonItalianRestaurants.Events" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Events</title>
</head>
<body>
    <form id="form1" runat="server">
    <h1>Events</h1>
    <asp:Image ID="Image1" runat="server" ImageUrl="~/pictures/event1.png" AlternateText="Event" />
    <asp:Image ID="Image2" runat="server" ImageUrl="~/pictures/event2.png" AlternateText="Event" />
    </form>
</body>
</html>
