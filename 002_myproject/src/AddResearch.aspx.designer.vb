Option Strict On
Option Explicit On

Partial Public Class AddResearch

    '''<summary>
    '''tb_title control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_title As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_note control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_note As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''fu_picture control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents fu_picture As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''tb_category control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_category As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_university control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_university As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_emailAddress control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_emailAddress As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btn_addSubmit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_addSubmit As Global.System.Web.UI.WebControls.Button
End Class
