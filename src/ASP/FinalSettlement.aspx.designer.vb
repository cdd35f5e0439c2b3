Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.Caching
Imports System.Web.SessionState
Imports System.Web.Security
Imports System.Web.Profile
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls

Namespace ASP
    
    
    Partial Public Class insurance_finalsettlement_aspx

        '''<summary>
        '''ScriptManager1 control.
        '''</summary>
        Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

        '''<summary>
        '''CallingPageDivs control.
        '''</summary>
        Protected WithEvents CallingPageDivs As Global.System.Web.UI.HtmlControls.HtmlGenericControl

        '''<summary>
        '''CallingPageDivd control.
        '''</summary>
        Protected WithEvents CallingPageDivd As Global.System.Web.UI.HtmlControls.HtmlGenericControl

        '''<summary>
        '''UpdateProgress1 control.
        '''</summary>
        Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress

        '''<summary>
        '''UpdatePanel3 control.
        '''</summary>
        Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

        '''<summary>
        '''hdnPatientNo control.
        '''</summary>
        Protected WithEvents hdnPatientNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''hdnVscSlNO control.
        '''</summary>
        Protected WithEvents hdnVscSlNO As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''hdnIpNo control.
        '''</summary>
        Protected WithEvents hdnIpNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''hidInsuNo control.
        '''</summary>
        Protected WithEvents hidInsuNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''hidRowCount control.
        '''</summary>
        Protected WithEvents hidRowCount As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''UpdatePanel1 control.
        '''</summary>
        Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

        '''<summary>
        '''hdnInsSlNo control.
        '''</summary>
        Protected WithEvents hdnInsSlNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''divLoadMessage control.
        '''</summary>
        Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

        '''<summary>
        '''txtRecpNo control.
        '''</summary>
        Protected WithEvents txtRecpNo As Global.System.Web.UI.HtmlControls.HtmlInputText

        '''<summary>
        '''btsearch control.
        '''</summary>
        Protected WithEvents btsearch As Global.System.Web.UI.WebControls.Button

        '''<summary>
        '''UpdatePanel2 control.
        '''</summary>
        Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

        '''<summary>
        '''hfDecimalCount control.
        '''</summary>
        Protected WithEvents hfDecimalCount As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''RptItemDetails control.
        '''</summary>
        Protected WithEvents RptItemDetails As Global.System.Web.UI.WebControls.DataGrid

        '''<summary>
        '''divGrid control.
        '''</summary>
        Protected WithEvents divGrid As Global.System.Web.UI.HtmlControls.HtmlGenericControl

        '''<summary>
        '''Div_Table_Detl control.
        '''</summary>
        Protected WithEvents Div_Table_Detl As Global.System.Web.UI.HtmlControls.HtmlGenericControl

        '''<summary>
        '''hdnMarking control.
        '''</summary>
        Protected WithEvents hdnMarking As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        '''<summary>
        '''Txtred control.
        '''</summary>
        Protected WithEvents Txtred As Global.System.Web.UI.WebControls.TextBox

        '''<summary>
        '''lblRed control.
        '''</summary>
        Protected WithEvents lblRed As Global.System.Web.UI.WebControls.Label

        '''<summary>
        '''btGoto control.
        '''</summary>
        Protected WithEvents btGoto As Global.System.Web.UI.WebControls.Button

        '''<summary>
        '''btnSave control.
        '''</summary>
        Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button

        '''<summary>
        '''btnCancel control.
        '''</summary>
        Protected WithEvents btnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton

        '''<summary>
        '''MsgButton control.
        '''</summary>
        Protected WithEvents MsgButton As Global.System.Web.UI.WebControls.Button

        '''<summary>
        '''form1 control.
        '''</summary>
        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    End Class
End Namespace
