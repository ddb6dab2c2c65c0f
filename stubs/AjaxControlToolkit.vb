' Stand-in for the AjaxControlToolkit extenders, which no package source here serves:
' only the members that profile.aspx sets, doing their work with plain page script.
Namespace AjaxControlToolkit

    ' Shows the message of its target validator beside the field that it checks.
    Public Class ValidatorCalloutExtender
        Inherits Control

        Public Property TargetControlID As String

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            CType(NamingContainer.FindControl(TargetControlID), BaseValidator).Display = ValidatorDisplay.Dynamic
        End Sub
    End Class

    ' Keeps its popup panel hidden until its target control is clicked; its cancel control hides it again.
    Public Class ModalPopupExtender
        Inherits Control

        Public Property TargetControlID As String
        Public Property PopupControlID As String
        Public Property CancelControlID As String

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Dim popup As WebControl = NamingContainer.FindControl(PopupControlID)
            popup.Style("display") = "none"
            ScriptManager.RegisterStartupScript(Page, GetType(ModalPopupExtender), ClientID, String.Format(
                "(function(p){{document.getElementById('{1}').onclick=function(){{p.style.display='';return false}};" &
                "document.getElementById('{2}').onclick=function(){{p.style.display='none';return false}}}})(document.getElementById('{0}'));",
                popup.ClientID, NamingContainer.FindControl(TargetControlID).ClientID, NamingContainer.FindControl(CancelControlID).ClientID), True)
        End Sub
    End Class

End Namespace
