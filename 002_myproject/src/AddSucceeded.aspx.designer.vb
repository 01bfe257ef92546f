Option Strict On
Option Explicit On


Partial Public Class AddSucceeded

    '''<summary>
    '''hl_goBack control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hl_goBack As Global.System.Web.UI.WebControls.HyperLink
End Class
