Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class labresult_samplecollectionhome_aspx
        Inherits Global.LR_SampleCollectionHome

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/LabResult/SampleCollectionHome.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(7) As String
                dependencies(0) = "~/LabResult/SampleCollectionHome.aspx"
                dependencies(1) = "~/LabResult/LabResultHome.master"
                dependencies(2) = "~/LabResult/LabResultHome.master.vb"
                dependencies(3) = "~/UIComponents/Alerts.ascx"
                dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
                dependencies(5) = "~/UIComponents/ToolBar.ascx"
                dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
                dependencies(7) = "~/LabResult/SampleCollectionHome.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent1))
        End Sub

        Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 0, 1743, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DisplayToken")))
            Me.WriteUTF8ResourceString(__w, 1743, 44009, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = "divLoadMessage"
            __ctrl.AssociatedUpdatePanelID = "UpdatePanel1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidScrollHeight() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidScrollHeight = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidScrollHeight"
            __ctrl.ClientIDMode = ClientIDMode.[Static]
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidtrclicked() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidtrclicked = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidtrclicked"
            __ctrl.Value = "N"
            __ctrl.ClientIDMode = ClientIDMode.[Static]
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidCuripop() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidCuripop = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidCuripop"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFdate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtFdate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtFdate"
            __ctrl.Name = "txtFDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px;" & vbCrLf & "                    margin-left: 5px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "datepick")
            __ctrl.MaxLength = 10
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTdate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtTdate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtTdate"
            __ctrl.Name = "txtTDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px;" & vbCrLf & "                    margin-left: 5px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "datepick")
            __ctrl.MaxLength = 10
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnshow() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnshow = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnshow"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.Value = "Show"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivDate() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivDate = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DivDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top: 67px; left: 22%; width: 39%;")
            Dim __ctrl1 As HtmlInputText
            Dim __ctrl2 As HtmlInputText
            Dim __ctrl3 As HtmlInputButton
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold;"">From</span>" & vbCrLf & "                "))
            __ctrl1 = Me.__BuildControltxtFdate()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold;"">To</span>" & vbCrLf & "                "))
            __ctrl2 = Me.__BuildControltxtTdate()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __ctrl3 = Me.__BuildControlbtnshow()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtserpattype() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtserpattype = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "serchclass")
            __ctrl.ID = "txtserpattype"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 45%;" & vbCrLf & "                                    position: relative; margin-left: 2%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient Type")
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Patient Type")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidptype() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidptype = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidptype"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAll() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.RadAll = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.ID = "RadAll"
            __ctrl.GroupName = "Type"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadIp() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.RadIp = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.ID = "RadIp"
            __ctrl.GroupName = "Type"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadOP() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.RadOP = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.ID = "RadOP"
            __ctrl.GroupName = "Type"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadVVIPSum() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.RadVVIPSum = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadVVIPSum"
            __ctrl.GroupName = "Type"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.AutoPostBack = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradVIPSum() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.radVIPSum = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "radVIPSum"
            __ctrl.GroupName = "Type"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.AutoPostBack = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradHPSum() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.radHPSum = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "radHPSum"
            __ctrl.GroupName = "Type"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.AutoPostBack = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradEmerg() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.radEmerg = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "radEmerg"
            __ctrl.GroupName = "Type"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.AutoPostBack = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradIPMain() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.radIPMain = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.ID = "radIPMain"
            __ctrl.GroupName = "ALL"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadOPMain() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.RadOPMain = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.ID = "RadOPMain"
            __ctrl.GroupName = "ALL"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadMainAll() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.RadMainAll = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.ID = "RadMainAll"
            __ctrl.GroupName = "ALL"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTypeAllButton() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.TypeAllButton = __ctrl
            __ctrl.ID = "TypeAllButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 22px; line-height: 22px;" & vbCrLf & "                                    margin-top: 2px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "All")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "IOButtonLeft ActiveButton  ALL")
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl("All"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTypeIPButton() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.TypeIPButton = __ctrl
            __ctrl.ID = "TypeIPButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 40px; height: 22px; line-height: 22px;" & vbCrLf & "                                    margin-top: 2px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "In Patient")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "DPButtonMiddle ALL")
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl("IP"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTypeOPButton() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.TypeOPButton = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 22px; line-height: 22px; margin-top: 2px;")
            __ctrl.ID = "TypeOPButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "In Patient")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "OIButtonRight ALL")
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl("OP"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivNurstations() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divNurstations = __ctrl
            __ctrl.ID = "divNurstations"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow  divNurseStationSel")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "left: 9px;" & vbCrLf & "                                        display: none;")
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidNurSations() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidNurSations = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidNurSations"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivNStations() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divNStations = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; margin-left: 44%; width: 30%; float: left; margin-top: 5px;")
            __ctrl.ID = "divNStations"
            Dim __ctrl1 As HtmlGenericControl
            Dim __ctrl2 As HtmlInputHidden
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45752, 710, True))
            __ctrl1 = Me.__BuildControldivNurstations()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            __ctrl2 = Me.__BuildControlhidNurSations()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl("</span>" & vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivNurseStationSel() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divNurseStationSel = __ctrl
            __ctrl.ID = "divNurseStationSel"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow  divNurseStationSel")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "left: 9px; display: none;")
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnNSCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnNSCode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnNSCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtBillID() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtBillID = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtBillID"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Bill# [Alt+1]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "1")
            __ctrl.MaxLength = 6
            CType(__ctrl, IAttributeAccessor).SetAttribute("onblur", "GetBIllNumber(this);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtID() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtID = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtID"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID [Alt+2]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "2")
            __ctrl.MaxLength = 10
            CType(__ctrl, IAttributeAccessor).SetAttribute("onblur", "GetPatientNumber(this);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPatName() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPatName = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtPatName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient Name [Alt+3]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "3")
            __ctrl.MaxLength = 75
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSeriveNo() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtSeriveNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtSeriveNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Service# [Alt+4]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "4")
            __ctrl.MaxLength = 15
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtmobileno() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtmobileno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtmobileno"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mobile No [Alt+5]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "5")
            __ctrl.MaxLength = 15
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Image
            Dim __ctrl As Image = New Image()
            Me.btnSearch = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnSearch"
            __ctrl.AccessKey = "R"
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "~/img/search.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "SearchData();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "top: 8px;")
            __ctrl.ToolTip = "Search [Alt+R]"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblToken() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblToken = __ctrl
            __ctrl.ID = "lblToken"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivToken() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivToken = __ctrl
            __ctrl.ID = "DivToken"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 25%; float: right;margin-right: 9%;")
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <label id=""lblTokenHead"" style =""font-weight:bold;"">Last Token : </label>" & vbCrLf & "                                "))
            __ctrl1 = Me.__BuildControllblToken()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("                                               " & vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillDetails() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.BillDetails = __ctrl
            __ctrl.ID = "BillDetails"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivMainCont() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivMainCont = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DivMainCont"
            Dim __ctrl1 As HtmlInputText
            Dim __ctrl2 As HtmlInputHidden
            Dim __ctrl3 As RadioButton
            Dim __ctrl4 As RadioButton
            Dim __ctrl5 As RadioButton
            Dim __ctrl6 As RadioButton
            Dim __ctrl7 As RadioButton
            Dim __ctrl8 As RadioButton
            Dim __ctrl9 As RadioButton
            Dim __ctrl10 As RadioButton
            Dim __ctrl11 As RadioButton
            Dim __ctrl12 As RadioButton
            Dim __ctrl13 As HtmlGenericControl
            Dim __ctrl14 As HtmlGenericControl
            Dim __ctrl15 As HtmlGenericControl
            Dim __ctrl16 As HtmlGenericControl
            Dim __ctrl17 As HtmlGenericControl
            Dim __ctrl18 As HtmlInputHidden
            Dim __ctrl19 As HtmlInputText
            Dim __ctrl20 As HtmlInputText
            Dim __ctrl21 As HtmlInputText
            Dim __ctrl22 As HtmlInputText
            Dim __ctrl23 As HtmlInputText
            Dim __ctrl24 As Image
            Dim __ctrl25 As HtmlGenericControl
            Dim __ctrl26 As HtmlGenericControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46462, 351, True))
            __ctrl1 = Me.__BuildControltxtserpattype()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl2 = Me.__BuildControlhidptype()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl3 = Me.__BuildControlRadAll()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl4 = Me.__BuildControlRadIp()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl5 = Me.__BuildControlRadOP()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl6 = Me.__BuildControlRadVVIPSum()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl7 = Me.__BuildControlradVIPSum()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl8 = Me.__BuildControlradHPSum()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl9 = Me.__BuildControlradEmerg()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl10 = Me.__BuildControlradIPMain()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl11 = Me.__BuildControlRadOPMain()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl12 = Me.__BuildControlRadMainAll()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            <div style=""width: 21%; float: left; margin-left: 23px;"">" & vbCrLf & "                                Type "))
            __ctrl13 = Me.__BuildControlTypeAllButton()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl14 = Me.__BuildControlTypeIPButton()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(" "))
            __ctrl15 = Me.__BuildControlTypeOPButton()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            " & vbCrLf & "                            "))
            __ctrl16 = Me.__BuildControldivNStations()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46813, 831, True))
            __ctrl17 = Me.__BuildControldivNurseStationSel()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            __ctrl18 = Me.__BuildControlhdnNSCode()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47644, 342, True))
            __ctrl19 = Me.__BuildControltxtBillID()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl20 = Me.__BuildControltxtID()
            __parser.AddParsedSubObject(__ctrl20)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl21 = Me.__BuildControltxtPatName()
            __parser.AddParsedSubObject(__ctrl21)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl22 = Me.__BuildControltxtSeriveNo()
            __parser.AddParsedSubObject(__ctrl22)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl23 = Me.__BuildControltxtmobileno()
            __parser.AddParsedSubObject(__ctrl23)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl24 = Me.__BuildControlbtnSearch()
            __parser.AddParsedSubObject(__ctrl24)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47986, 1314, True))
            __ctrl25 = Me.__BuildControlDivToken()
            __parser.AddParsedSubObject(__ctrl25)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                           " & vbCrLf & "                             </div>" & vbCrLf & "                            <div class=""InnerHeight"" style=""overflow-y: auto; overflow-x: auto;"">" & vbCrLf & "                                "))
            __ctrl26 = Me.__BuildControlBillDetails()
            __parser.AddParsedSubObject(__ctrl26)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                           " & vbCrLf & "                       " & vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivVvipReq() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divVvipReq = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount vvipsub")
            __ctrl.ID = "divVvipReq"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                0"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivVipreq() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divVipreq = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount vipSub")
            __ctrl.ID = "divVipreq"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                0"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivHpReq() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divHpReq = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount HPSub")
            __ctrl.ID = "divHpReq"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                0"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivIp() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divIp = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount IPSUB")
            __ctrl.ID = "divIp"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                0"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivOP() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divOP = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount OPSUB")
            __ctrl.ID = "divOP"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                0"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivEmerg() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divEmerg = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount emrgSUB")
            __ctrl.ID = "divEmerg"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                0"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivtotReq() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divtotReq = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount")
            __ctrl.ID = "divtotReq"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                0"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlVVIPCount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.VVIPCount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Datacount")
            __ctrl.ID = "VVIPCount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-top: -5px;" & vbCrLf & "                            margin-left: -3px; padding-left: 5px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlVIPCount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.VIPCount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Datacount")
            __ctrl.ID = "VIPCount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-top: -5px;" & vbCrLf & "                            margin-left: -3px; padding-left: 5px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHPCount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.HPCount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Datacount")
            __ctrl.ID = "HPCount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivIPCount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.DivIPCount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Datacount")
            __ctrl.ID = "DivIPCount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivOpCount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.DivOpCount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Datacount")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -19PX; margin-left: 9px;")
            __ctrl.ID = "DivOpCount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivEmrgCount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.DivEmrgCount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -6PX;" & vbCrLf & "                                margin-left: -4px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Datacount")
            __ctrl.ID = "DivEmrgCount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtndummy() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btndummy = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btndummy"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim __ctrl1 As HtmlInputHidden
            Dim __ctrl2 As HtmlInputHidden
            Dim __ctrl3 As HtmlInputHidden
            Dim __ctrl4 As HtmlGenericControl
            Dim __ctrl5 As HtmlGenericControl
            Dim __ctrl6 As HtmlGenericControl
            Dim __ctrl7 As HtmlGenericControl
            Dim __ctrl8 As HtmlGenericControl
            Dim __ctrl9 As HtmlGenericControl
            Dim __ctrl10 As HtmlGenericControl
            Dim __ctrl11 As HtmlGenericControl
            Dim __ctrl12 As HtmlGenericControl
            Dim __ctrl13 As HtmlGenericControl
            Dim __ctrl14 As HtmlGenericControl
            Dim __ctrl15 As HtmlGenericControl
            Dim __ctrl16 As HtmlGenericControl
            Dim __ctrl17 As HtmlGenericControl
            Dim __ctrl18 As HtmlGenericControl
            Dim __ctrl19 As HtmlInputButton
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            __ctrl1 = Me.__BuildControlhidScrollHeight()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            __ctrl2 = Me.__BuildControlhidtrclicked()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            __ctrl3 = Me.__BuildControlhidCuripop()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49300, 353, True))
            __ctrl4 = Me.__BuildControlDivDate()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""DivContent"" style=""width: 100%;"">" & vbCrLf & "                <div id='DivDashBoardIP' class='LGShadow Heightclass'>" & vbCrLf & "                    "))
            __ctrl5 = Me.__BuildControlDivMainCont()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49653, 679, True))
            __ctrl6 = Me.__BuildControldivVvipReq()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class='SummaryNote vvipsub'>" & vbCrLf & "                                VVIP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain VIPSUM Type'>" & vbCrLf & "                            "))
            __ctrl7 = Me.__BuildControldivVipreq()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class='SummaryNote vipSub Type'>" & vbCrLf & "                                VIP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain HPSUM Type'>" & vbCrLf & "                            "))
            __ctrl8 = Me.__BuildControldivHpReq()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class='SummaryNote HPSub'>" & vbCrLf & "                                High Priority Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain IPSUM Type'>" & vbCrLf & "                            "))
            __ctrl9 = Me.__BuildControldivIp()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class='SummaryNote IPSUB'>" & vbCrLf & "                                IP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain OPSUM Type'>" & vbCrLf & "                            "))
            __ctrl10 = Me.__BuildControldivOP()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class='SummaryNote OPSUB'>" & vbCrLf & "                                OP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain EmrgSum Type'>" & vbCrLf & "                            "))
            __ctrl11 = Me.__BuildControldivEmerg()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class='SummaryNote emrgSUB'>" & vbCrLf & "                                ER Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            "))
            __ctrl12 = Me.__BuildControldivtotReq()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(50332, 671, True))
            __ctrl13 = Me.__BuildControlVVIPCount()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51003, 377, True))
            __ctrl14 = Me.__BuildControlVIPCount()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51380, 422, True))
            __ctrl15 = Me.__BuildControlHPCount()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51802, 444, True))
            __ctrl16 = Me.__BuildControlDivIPCount()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52246, 439, True))
            __ctrl17 = Me.__BuildControlDivOpCount()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52685, 497, True))
            __ctrl18 = Me.__BuildControlDivEmrgCount()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53182, 1367, True))
            __ctrl19 = Me.__BuildControlbtndummy()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            __ctrl.ID = "UpdatePanel1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim __ctrl1 As UpdateProgress
            Dim __ctrl2 As UpdatePanel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            __ctrl1 = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            __ctrl2 = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As labresult_samplecollectionhome_aspx)
            __ctrl.MasterPageFile = "~/LabResult/LabResultHome.master"
            Me.InitializeCulture()
            Me.AddContentTemplate("MasterHead", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("DoctorContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 538083288
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
