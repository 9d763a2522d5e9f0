Partial Public Class LR_SampleCollectionHome

    '''<summary>
    '''divLoadMessage Control.
    '''</summary>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''hidScrollHeight Control.
    '''</summary>
    Protected WithEvents hidScrollHeight As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidtrclicked Control.
    '''</summary>
    Protected WithEvents hidtrclicked As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCuripop Control.
    '''</summary>
    Protected WithEvents hidCuripop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtFdate Control.
    '''</summary>
    Protected WithEvents txtFdate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTdate Control.
    '''</summary>
    Protected WithEvents txtTdate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''btnshow Control.
    '''</summary>
    Protected WithEvents btnshow As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''DivDate Control.
    '''</summary>
    Protected WithEvents DivDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtserpattype Control.
    '''</summary>
    Protected WithEvents txtserpattype As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidptype Control.
    '''</summary>
    Protected WithEvents hidptype As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''RadAll Control.
    '''</summary>
    Protected WithEvents RadAll As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''RadIp Control.
    '''</summary>
    Protected WithEvents RadIp As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''RadOP Control.
    '''</summary>
    Protected WithEvents RadOP As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''RadVVIPSum Control.
    '''</summary>
    Protected WithEvents RadVVIPSum As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radVIPSum Control.
    '''</summary>
    Protected WithEvents radVIPSum As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radHPSum Control.
    '''</summary>
    Protected WithEvents radHPSum As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radEmerg Control.
    '''</summary>
    Protected WithEvents radEmerg As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radIPMain Control.
    '''</summary>
    Protected WithEvents radIPMain As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''RadOPMain Control.
    '''</summary>
    Protected WithEvents RadOPMain As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''RadMainAll Control.
    '''</summary>
    Protected WithEvents RadMainAll As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''TypeAllButton Control.
    '''</summary>
    Protected WithEvents TypeAllButton As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''TypeIPButton Control.
    '''</summary>
    Protected WithEvents TypeIPButton As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''TypeOPButton Control.
    '''</summary>
    Protected WithEvents TypeOPButton As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divNurstations Control.
    '''</summary>
    Protected WithEvents divNurstations As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hidNurSations Control.
    '''</summary>
    Protected WithEvents hidNurSations As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''divNStations Control.
    '''</summary>
    Protected WithEvents divNStations As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divNurseStationSel Control.
    '''</summary>
    Protected WithEvents divNurseStationSel As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdnNSCode Control.
    '''</summary>
    Protected WithEvents hdnNSCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtBillID Control.
    '''</summary>
    Protected WithEvents txtBillID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtID Control.
    '''</summary>
    Protected WithEvents txtID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPatName Control.
    '''</summary>
    Protected WithEvents txtPatName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSeriveNo Control.
    '''</summary>
    Protected WithEvents txtSeriveNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtmobileno Control.
    '''</summary>
    Protected WithEvents txtmobileno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''btnSearch Control.
    '''</summary>
    Protected WithEvents btnSearch As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblToken Control.
    '''</summary>
    Protected WithEvents lblToken As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DivToken Control.
    '''</summary>
    Protected WithEvents DivToken As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''BillDetails Control.
    '''</summary>
    Protected WithEvents BillDetails As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DivMainCont Control.
    '''</summary>
    Protected WithEvents DivMainCont As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divVvipReq Control.
    '''</summary>
    Protected WithEvents divVvipReq As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divVipreq Control.
    '''</summary>
    Protected WithEvents divVipreq As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divHpReq Control.
    '''</summary>
    Protected WithEvents divHpReq As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divIp Control.
    '''</summary>
    Protected WithEvents divIp As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divOP Control.
    '''</summary>
    Protected WithEvents divOP As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divEmerg Control.
    '''</summary>
    Protected WithEvents divEmerg As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divtotReq Control.
    '''</summary>
    Protected WithEvents divtotReq As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''VVIPCount Control.
    '''</summary>
    Protected WithEvents VVIPCount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''VIPCount Control.
    '''</summary>
    Protected WithEvents VIPCount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''HPCount Control.
    '''</summary>
    Protected WithEvents HPCount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DivIPCount Control.
    '''</summary>
    Protected WithEvents DivIPCount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DivOpCount Control.
    '''</summary>
    Protected WithEvents DivOpCount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DivEmrgCount Control.
    '''</summary>
    Protected WithEvents DivEmrgCount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btndummy Control.
    '''</summary>
    Protected WithEvents btndummy As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''UpdatePanel1 Control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
End Class
