Option Strict On
Option Explicit On

Partial Public Class ProfilesEdit

    '''<summary>
    '''tb_userFirstName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_userFirstName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_userLastName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_userLastName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_userDescription control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_userDescription As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''fu_userProfilePicture control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents fu_userProfilePicture As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''btn_userProfileSubmit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_userProfileSubmit As Global.System.Web.UI.WebControls.Button
End Class
