<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="details.aspx.vb" Inherits="LondonItalianRestaurants.Details" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Restaurant details</title>
</head>
<body>
    <form id="form1" runat="server">
    <p><a href="list.aspx">All restaurants</a></p>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT * FROM Restaurants WHERE ID = ?">
        <SelectParameters>
            <asp:QueryStringParameter Name="ID" QueryStringField="ID" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource2" AutoGenerateRows="False" EmptyDataText="No such restaurant.">
        <Fields>
            <asp:BoundField HeaderText="Restaurant" DataField="RestaurantName" />
            <asp:BoundField HeaderText="Address" DataField="Address" />
            <asp:BoundField HeaderText="Telephone" DataField="Telephone" />
            <asp:BoundField HeaderText="About" DataField="Description" />
            <asp:TemplateField HeaderText="Rating">
                <ItemTemplate><%# ShowStars(Eval("Rating")) %></ItemTemplate>
            </asp:TemplateField>
        </Fields>
    </asp:DetailsView>
    <h2>Tags</h2>
    <asp:CheckBoxList ID="cb_tags" runat="server" DataSourceID="SqlDataSource1" DataTextField="TagName" DataValueField="ID" RepeatDirection="Horizontal" />
    <asp:Button ID="btn_addTagsToDB" runat="server" Text="Add the ticked tags" />
    <p>
        New tag: <asp:TextBox ID="tb_NewTag" runat="server" />
        <asp:Button ID="btn_NewTag" runat="server" Text="Add tag" />
    </p>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT ID, TagName FROM Tags ORDER BY TagName" />
    </form>
</body>
</html>
