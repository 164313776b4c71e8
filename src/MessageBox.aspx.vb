' Renders a styled message dialog from query-string values on the first request: messageType picks
' the icon and which extra controls appear, text fills the main label, and details fill a hidden
' box that a client-side script can reveal. Profile and ApplicationInstance give typed access to
' the current context's objects.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

#Region "MessageBox Page: Used for a client side nicer msgbox"
Public Class MessageBox_default
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents Image1 As System.Web.UI.WebControls.Image
    Protected WithEvents uxText As System.Web.UI.WebControls.Label
    Protected WithEvents Button1 As System.Web.UI.WebControls.Button
    Protected WithEvents Button2 As System.Web.UI.WebControls.Button
    Protected WithEvents uxShowHideDetails As System.Web.UI.WebControls.LinkButton
    Protected WithEvents uxDetails As System.Web.UI.WebControls.TextBox
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        If Not Page.IsPostBack Then
            If Not Request.QueryString("messageType") Is Nothing Then
                ' Integer.Parse throws on a non-numeric messageType; numbers other than 0 to 3
                ' match no case, leaving the image and buttons as declared.
                Select Case Integer.Parse(Request.QueryString("messageType"))
                    Case 0
                        Image1.ImageUrl = "~/images/Info.png"
                    Case 2
                        Image1.ImageUrl = "~/images/warning.png"
                    Case 1
                        Image1.ImageUrl = "~/images/Error.png"
                        ' Only the error case (1) shows the link that reveals the details.
                        uxShowHideDetails.Visible = True
                    Case 3
                        Image1.ImageUrl = "~/images/Confirm.png"
                        ' Case 3 turns the dialog into a yes/no prompt by showing the second
                        ' button.
                        Button2.Visible = True
                        Button1.Text = "Yes"
                End Select
            End If
            uxText.Text = HttpUtility.HtmlEncode(Request.QueryString("text"))
            uxDetails.Text = Request.QueryString("details")
            uxDetails.Attributes.Add("style", "visibility:hidden;")

            ' Returning false cancels the LinkButton's postback, so the toggle stays purely
            ' client-side.
            uxShowHideDetails.Attributes.Add("onclick", "toggleVisibility('uxDetails');return false;")
        End If
    End Sub
End Class
#End Region
