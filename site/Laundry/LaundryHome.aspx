<%@ Page Language="C#" MasterPageFile="~/Laundry/LaundyHome.master" %>
<asp:Content ContentPlaceHolderID="head" runat="server"><meta name="description" content="Laundry dashboard" /></asp:Content>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server"><div id="Dashboard">Laundry dashboard</div></asp:Content>
