Option Strict Off
Option Explicit On 

Partial Public Class WebForm1

    '''<summary>
    '''butBadLink control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents butBadLink As System.Web.UI.WebControls.Button

    '''<summary>
    '''butGeneralError control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents butGeneralError As System.Web.UI.WebControls.Button

    '''<summary>
    '''butAuthorizationError control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents butAuthorizationError As System.Web.UI.WebControls.Button

    '''<summary>
    '''butServerError control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents butServerError As System.Web.UI.WebControls.Button
End Class
