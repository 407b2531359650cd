<%@ Page %>
<%@ Register TagPrefix="uc" Namespace="ASP" Assembly="App" %>
<html>
<body>
<form runat="server">
<uc:usercontrols_tssipldatepicker_ascx ID="picker" runat="server" />
<asp:Button ID="save" Text="Save" runat="server" />
<p id="saved"><%= String.Format("{0:yyyy-MM-dd}", picker.SelectedDate) %></p>
</form>
</body>
</html>
