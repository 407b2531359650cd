Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class PELRAVIAControls_PELRAVIADatePicker
    Inherits UserControl

    Protected uxDate As TextBox
    Protected uxSelect As Image
    Protected uxPostValue As TextBox

    Public ReadOnly Property SelectedDate As Nullable(Of Date)
        Get
            Dim value As Date
            ' Only an exact two-digit day, two-digit month and four-digit year parse, such as
            ' "25/12/2026"; an empty or malformed field gives Nothing rather than throwing.
            If Date.TryParseExact(uxPostValue.Text, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then Return value
            Return Nothing
        End Get
    End Property

    Private Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The icon's click passes the client IDs of both text boxes to the page script, so that
        ' script can fill them in the browser.
        uxSelect.Attributes("onclick") = String.Format("pelraviaPickDate('{0}', '{1}');", uxDate.ClientID, uxPostValue.ClientID)
        ' On postback the visible box is refilled from the posted field, so it shows whatever that
        ' field carried, even an empty value.
        If IsPostBack Then uxDate.Text = uxPostValue.Text
    End Sub
End Class
