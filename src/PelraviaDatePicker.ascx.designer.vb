Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class usercontrols_tssipldatepicker_ascx
        Inherits Global.PELRAVIAControls_PELRAVIADatePicker

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/UserControls/PelraviaDatePicker.ascx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControluxDate() As TextBox
            Dim dateBox As New TextBox()
            uxDate = dateBox
            dateBox.ApplyStyleSheetSkin(Me.Page)
            dateBox.ID = "uxDate"
            dateBox.CssClass = "input"
            dateBox.ReadOnly = True
            dateBox.Width = New Unit(100.0R, UnitType.Pixel)
            Return dateBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSelect() As Image
            Dim selectImage As New Image()
            uxSelect = selectImage
            selectImage.SkinID = "DTPickerCalendar"
            selectImage.ApplyStyleSheetSkin(Me.Page)
            selectImage.ID = "uxSelect"
            selectImage.CssClass = "input"
            Return selectImage
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxPostValue() As TextBox
            Dim postValueBox As New TextBox()
            uxPostValue = postValueBox
            postValueBox.ApplyStyleSheetSkin(Me.Page)
            postValueBox.ID = "uxPostValue"
            postValueBox.Width = New Unit(0.0R, UnitType.Pixel)
            CType(postValueBox, IAttributeAccessor).SetAttribute("style", "display:none;")
            Return postValueBox
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal ctrl As usercontrols_tssipldatepicker_ascx)
            Dim dateBox As TextBox
            Dim selectImage As Image
            Dim postValueBox As TextBox
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 871, True))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<table cellpadding=""0"" cellspacing=""0"">" & vbCrLf & "    <tr>" & vbCrLf & "        <td style=""width: 0px; height: 24px; border:none;"">" & vbCrLf & "            "))
            dateBox = __BuildControluxDate()
            parser.AddParsedSubObject(dateBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </td>" & vbCrLf & "        <td align=""right"" style=""width: 20px; height: 24px; border:none;"">" & vbCrLf & "            "))
            selectImage = __BuildControluxSelect()
            parser.AddParsedSubObject(selectImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </td>" & vbCrLf & "        <td align=""right"" style=""width: 0px; height: 24px;border:none; "">" & vbCrLf & "            "))
            postValueBox = __BuildControluxPostValue()
            parser.AddParsedSubObject(postValueBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </td>" & vbCrLf & "    </tr>" & vbCrLf & "</table>" & vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
