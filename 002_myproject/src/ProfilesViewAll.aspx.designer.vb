Option Strict On
Option Explicit On


Partial Public Class ProfilesViewAll

    '''<summary>
    '''lv_profilesViewAll control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lv_profilesViewAll As Global.System.Web.UI.WebControls.ListView

    '''<summary>
    '''PorilesViewAllDataSource control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents PorilesViewAllDataSource As Global.System.Web.UI.WebControls.SqlDataSource
End Class
