Option Strict On
Option Explicit On

Partial Public Class frmTime

    '''<summary>
    '''txtSerialLocal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSerialLocal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtSerialUTC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSerialUTC As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtIntUTC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIntUTC As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtDTSUTC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDTSUTC As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtIntLocal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIntLocal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnGetTime control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGetTime As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''txtTimeLocal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTimeLocal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtDTSLocal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDTSLocal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtTimeUTC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTimeUTC As Global.System.Web.UI.WebControls.TextBox
End Class
