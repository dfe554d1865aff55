<%@ Page Title="Query" Language="C#" MasterPageFile="~/Site.Master" AutoEventWireup="false" Inherits="BradaDex._Default" %>
<asp:Content ContentPlaceHolderID="MainContent" runat="server">
    <asp:TextBox ID="txtIPAddress" runat="server" />
    <asp:Button ID="btnQuery" runat="server" Text="Query" />
    <br />
    <asp:TextBox ID="txtIPResult" runat="server" TextMode="MultiLine" Rows="22" Columns="60" />
</asp:Content>
