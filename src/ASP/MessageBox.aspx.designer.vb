Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class usercontrols_messagebox_aspx
        Inherits Global.MessageBox_default

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/UserControls/MessageBox.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/UserControls/MessageBox.aspx"
                dependencies(1) = "~/UserControls/MessageBox.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim pageTitle As New HtmlTitle()
            Dim parser As IParserAccessor = pageTitle
            parser.AddParsedSubObject(New LiteralControl("TrustBank"))
            Return pageTitle
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim pageHead As New HtmlHead("head")
            Dim pageTitle As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = pageHead
            parser.AddParsedSubObject(pageTitle)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 404, True))
            Return pageHead
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As System.Web.UI.WebControls.Image
            Dim imageControl As New System.Web.UI.WebControls.Image()
            Image1 = imageControl
            imageControl.ApplyStyleSheetSkin(Me)
            imageControl.ID = "Image1"
            imageControl.AlternateText = "MessageBox Image"
            imageControl.ImageAlign = ImageAlign.Left
            Return imageControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxText() As Label
            Dim labelControl As New Label()
            uxText = labelControl
            labelControl.ApplyStyleSheetSkin(Me)
            labelControl.ID = "uxText"
            labelControl.Text = "Information goes here!"
            Return labelControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButton1() As Button
            Dim buttonControl As New Button()
            Button1 = buttonControl
            buttonControl.ApplyStyleSheetSkin(Me)
            buttonControl.ID = "Button1"
            buttonControl.Text = "OK"
            buttonControl.Width = New Unit(75.0R, UnitType.Pixel)
            buttonControl.OnClientClick = "window.returnValue = true; window.close();"
            Return buttonControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButton2() As Button
            Dim buttonControl As New Button()
            Button2 = buttonControl
            buttonControl.ApplyStyleSheetSkin(Me)
            buttonControl.ID = "Button2"
            buttonControl.Text = "No"
            buttonControl.Width = New Unit(75.0R, UnitType.Pixel)
            buttonControl.OnClientClick = "window.returnValue = false; window.close();return "
            buttonControl.Visible = False
            Return buttonControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxShowHideDetails() As LinkButton
            Dim linkControl As New LinkButton()
            uxShowHideDetails = linkControl
            linkControl.ApplyStyleSheetSkin(Me)
            linkControl.ID = "uxShowHideDetails"
            linkControl.Text = "Show/Hide Details"
            linkControl.Visible = False
            Return linkControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxDetails() As TextBox
            Dim detailsBox As New TextBox()
            uxDetails = detailsBox
            detailsBox.ApplyStyleSheetSkin(Me)
            detailsBox.ID = "uxDetails"
            detailsBox.TextMode = TextBoxMode.MultiLine
            detailsBox.Width = New Unit(300.0R, UnitType.Pixel)
            detailsBox.Height = New Unit(75.0R, UnitType.Pixel)
            detailsBox.Wrap = True
            Return detailsBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim pageForm As New HtmlForm()
            form1 = pageForm
            pageForm.ID = "form1"
            Dim imageControl As System.Web.UI.WebControls.Image
            Dim labelControl As Label
            Dim okButton As Button
            Dim noButton As Button
            Dim linkControl As LinkButton
            Dim detailsBox As TextBox
            Dim parser As IParserAccessor = pageForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div>" & vbCrLf & "            <table style=""width: 320px; height: 100%;"" border=""0"" cellspacing=""2"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td valign=""middle"">" & vbCrLf & "                        "))
            imageControl = __BuildControlImage1()
            parser.AddParsedSubObject(imageControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"" style=""width: 100%;"">" & vbCrLf & "                        "))
            labelControl = __BuildControluxText()
            parser.AddParsedSubObject(labelControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""center"" colspan=""2"" valign=""bottom"">" & vbCrLf & "                        "))
            okButton = __BuildControlButton1()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            noButton = __BuildControlButton2()
            parser.AddParsedSubObject(noButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""RIGHT"" colspan=""2"" valign=""bottom"">" & vbCrLf & "                        "))
            linkControl = __BuildControluxShowHideDetails()
            parser.AddParsedSubObject(linkControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""center"" colspan=""2"" valign=""bottom"">" & vbCrLf & "                        "))
            detailsBox = __BuildControluxDetails()
            parser.AddParsedSubObject(detailsBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return pageForm
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_messagebox_aspx)
            __ctrl.Theme = "bank_theme1"
            InitializeCulture()
            Dim pageHead As HtmlHead
            Dim pageForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            pageHead = __BuildControl__control2()
            parser.AddParsedSubObject(pageHead)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            pageForm = __BuildControlform1()
            parser.AddParsedSubObject(pageForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -223533471
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
