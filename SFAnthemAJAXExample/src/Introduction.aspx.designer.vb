Option Strict Off
Option Explicit On

Partial Public Class Introduction

    '''<summary>
    '''frmIntroduction control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents frmIntroduction As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''hlkBookToBuy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkBookToBuy As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''hlkAnthem control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkAnthem As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''hlkDowloadAnthem control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkDowloadAnthem As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''hlkMSVESDK6_0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkMSVESDK6_0 As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''hlkIEDeveloperToolbar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkIEDeveloperToolbar As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''hlkMSWebDevelopmentHTMLCSS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkMSWebDevelopmentHTMLCSS As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''hlkSunJavaScriptRef control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkSunJavaScriptRef As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''hlkW3SchoolsJavaScriptRef control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hlkW3SchoolsJavaScriptRef As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''imgNetFlixTable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgNetFlixTable As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''imgNetFlixAK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgNetFlixAK As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Calendar1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Calendar1 As Global.System.Web.UI.WebControls.Calendar
End Class
