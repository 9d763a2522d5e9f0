' Drives a sample-collection listing page: it reads the user's IP and OP sample-collection rights,
' builds filter expressions from those rights and the page's radio buttons, loads bill rows for a
' date range through SampleCollectionBLL, and renders them as an HTML table with summary counters.
' Page_Load runs on every request; on the first load it sets the date range, fills the
' procedure-group and nursing-station pickers, and calls RightCheck before LoadBillDetails,
' because LoadBillDetails reads the rights counts that RightCheck stores in ViewState. The picker
' fillers also write quoted, comma-terminated code lists into hdnNSCode and hidNurSations, and
' every LoadBillDetails call passes those lists on as the procedure-group and nursing-station
' filters. The two server-click handlers reload the list from the search boxes and hidCuripop, and
' client script registered through RunScript keeps button and summary highlighting in step with
' the server-side state.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class LR_SampleCollectionHome
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper used throughout for the session check, client-script registration, date
    ''' parsing and formatting, and error logging.
    ''' </summary>
    Private _genFn As New GenFunction
    ''' <summary>
    ''' Holds the unfiltered rows from the latest GetCurrentDayBill call; LoadBillDetails replaces
    ''' it on each call and then narrows it in memory rather than querying again for each view or
    ''' counter.
    ''' </summary>
    Dim DtBillDet As New DataTable
#Region "PageLoad"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before anything below reads Session values such as HoCode and UserCode.
        _genFn.CheckSession()
        Dim divSampleColSelection As HtmlGenericControl
        ' The selection panel belongs to the master page, so it is looked up there and hidden on
        ' every request, postbacks included.
        divSampleColSelection = Master.FindControl("DivSampleColSelection")
        divSampleColSelection.Visible = False
        ' hidCuripop carries the IP/OP/ALL toggle across postbacks; registering the highlight
        ' script again on each request keeps the matching button active. Only "O" hides the
        ' nursing-station block, and any other value, empty included, matches no Case and leaves
        ' both untouched.
        Select Case hidCuripop.Value
            Case "I"
                _genFn.RunScript(Me, "$('.ALL').removeClass('ActiveButton');$('.DPButtonMiddle').addClass('ActiveButton');", True)
                divNStations.Style.Remove("display")
            Case "O"
                _genFn.RunScript(Me, "$('.ALL').removeClass('ActiveButton');$('.OIButtonRight').addClass('ActiveButton');", True)
                divNStations.Style.Add("display", "none")
            Case "ALL"
                _genFn.RunScript(Me, "$('.ALL').removeClass('ActiveButton');$('.IOButtonLeft').addClass('ActiveButton');", True)
                divNStations.Style.Remove("display")
        End Select
        If Not IsPostBack Then

            Dim LbCode As String = ""
            ' The lab code comes from the session when present, otherwise it is looked up from the
            ' HoCode session value; both codes are needed to fetch the lab parameters below.
            If IsNothing(Session("LbCode")) Then
                LbCode = New LabResultBLL().GetLabOutLet(Session("HoCode").ToString.Trim).Trim
            Else
                LbCode = Session("LbCode").ToString()
            End If

            Dim LrBLL As New LabResultBLL
            Dim TmpParameter As LABParameterSettingDTO
            TmpParameter = LrBLL.GetLabParameter(Session("HoCode"), LbCode)

            ' The default range ends today and starts InterfaceFrmDateBeforeCrnDate days earlier;
            ' with a value of 3, a request on the 10th of a month gives a From date on the 7th.
            ' Invariant culture keeps the dd/MM/yyyy text identical whatever the server culture
            ' is.
            txtFdate.Value = Date.Now.AddDays(-TmpParameter.InterfaceFrmDateBeforeCrnDate).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtTdate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            ' Only the exact value "N" hides the service-number box; any other value, including an
            ' empty one, shows it.
            If TmpParameter.EnableSrvceNosearch = "N" Then
                txtSeriveNo.Visible = False
            Else
                txtSeriveNo.Visible = True
            End If
            ' FillProcedures appends every group code to hdnNSCode, so it runs only while that
            ' field is empty; running it again would double the list.
            If Len(hdnNSCode.Value) = 0 Then
                FillProcedures()
            End If
            ' Fills the nursing-station picker and appends the station codes to hidNurSations,
            ' which the load below passes on as the station filter.
            FillNursingStation()

            ' RightCheck must run first: it stores the IP and OP rights counts in ViewState that
            ' LoadBillDetails reads, and with begin True it checks the default type radio. When
            ' the user has neither right, RightCheck returns False and no bills are loaded.
            If RightCheck(True) = True Then
                ' The trailing commas left by the picker fillers are trimmed so each list ends on
                ' a quoted code, e.g. "'A','B'," becomes "'A','B'".
                LoadBillDetails(, , hdnNSCode.Value.Trim.TrimEnd(","), hidNurSations.Value.TrimEnd(","))
            End If
            ' The token banner shows only when the query string asks for it and the latest token
            ' row has both a token and a bill date; every other path hides it.
            If Request("DisplayToken") = "Y" Then
                Dim DtToken As DataTable
                DtToken = New SampleCollectionBLL().GetTokenNumber()
                If DtToken.Rows.Count > 0 Then
                    If Not IsDBNull(DtToken.Rows(0).Item("lasttoken")) And Not IsDBNull(DtToken.Rows(0).Item("billdate")) Then
                        lblToken.InnerText = DtToken.Rows(0).Item("lasttoken") & " " & " at " & " " & _genFn.GetDateString(DtToken.Rows(0).Item("billdate"), "dd/MM/yyyy hh:mm:ss tt")
                    Else
                        DivToken.Style.Add("display", "none")
                    End If
                Else
                    DivToken.Style.Add("display", "none")
                End If
            Else
                DivToken.Style.Add("display", "none")
            End If

            ' On the first load only pagination needs setting up; the postback branch below
            ' re-runs the full client layout setup.
            _genFn.RunScript(Me, "SetPagination()", False)
        Else
            ' On postback the client layout and widgets are set up again, all type buttons and
            ' summary tiles are cleared, and the tile for the checked summary radio is highlighted
            ' again; the checks run in order, so only the first checked radio counts.
            _genFn.RunScript(Me, "SetHeight();SetInnerHeight();scrolls();SetScroll();DatePickers();SetBack();SetPagination()", False)
            _genFn.RunScript(Me, " $('.Type').removeClass('ActiveButton');", True)
            _genFn.RunScript(Me, "$('.SummaryCount').removeClass('SummaryActive');$('.SummaryNote').removeClass('SummaryActive');", True)
            If RadIp.Checked = True Then
                _genFn.RunScript(Me, "$('.IPSUB').addClass('SummaryActive');", True)
            ElseIf RadOP.Checked = True Then
                _genFn.RunScript(Me, " $('.OPSUB').addClass('SummaryActive');", True)
            ElseIf radEmerg.Checked = True Then
                _genFn.RunScript(Me, "$('.emrgSUB').addClass('SummaryActive');", True)
            ElseIf radHPSum.Checked = True Then
                _genFn.RunScript(Me, "$('.HPSub').addClass('SummaryActive');", True)
            ElseIf radVIPSum.Checked = True Then
                _genFn.RunScript(Me, "$('.vipSub').addClass('SummaryActive');", True)
            ElseIf RadVVIPSum.Checked = True Then
                _genFn.RunScript(Me, "$('.vvipsub').addClass('SummaryActive');", True)
            End If
        End If
        Dim Ipcnt As Integer
        Dim OpCnt As Integer
        ' On a first load these were just written by RightCheck; on a postback they come from the
        ' previous request's ViewState. A missing entry converts to 0, which counts as no right.
        Ipcnt = Me.ViewState("IPCount")
        OpCnt = Me.ViewState("OPCount")
        ' With OP-only rights the nursing-station block is always hidden; in every other case,
        ' including no rights at all, it is shown unless the OP main radio is checked, in which
        ' case its current style is left as it is.
        If Ipcnt > 0 And OpCnt <= 0 Then
            If RadOPMain.Checked Then
            Else
                divNStations.Style.Remove("display")
            End If
        ElseIf Ipcnt <= 0 And OpCnt > 0 Then
            divNStations.Style.Add("display", "none")
        Else
            If RadOPMain.Checked Then
            Else
                divNStations.Style.Remove("display")
            End If
        End If
        ' Runs last on every request, so a SearchSelection in the query string decides which
        ' search box gets focus.
        SetControlFocus()
    End Sub
    ''' <summary>
    ''' sets focus on Search fields 
    ''' </summary>
    Private Sub SetControlFocus()
        Try
            ' Contains below is a substring test on this string, so codes listed here without a
            ' Case (SW, WW) and fragments such as "W" pass the test yet focus nothing; only a
            ' value not found anywhere in the string falls back to the bill box.
            Dim strListOFcodes As String = "BW,PW,PN,SW,WW,SR"
            If Not IsNothing(Request("SearchSelection")) Then


                If strListOFcodes.Contains(Request("SearchSelection")) Then

                    Select Case Request("SearchSelection")
                        Case "BW"
                            txtBillID.Focus()
                        Case "PW"
                            txtID.Focus()
                        Case "PN"
                            txtPatName.Focus()
                        Case "SR"
                            txtSeriveNo.Focus()
                    End Select
                Else
                    ' An unknown selection, or none at all, puts focus on the bill number box.
                    txtBillID.Focus()
                End If
            Else
                txtBillID.Focus()
            End If
        Catch ex As Exception
            ' Errors here are only logged, so a failed focus call never stops the page from
            ' rendering.
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & _
                HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Reads the user's counts for the IP and OP sample-collection rights, saves them in ViewState
    ''' for Page_Load and LoadBillDetails, and shows only the type buttons and client-side row
    ''' classes the user may see. It returns False only when both counts are zero or less. begin is
    ''' True only on the first load, where it also checks the default radio (IP, OP or All) and
    ''' highlights its button; later calls leave the user's choice alone.
    ''' </summary>
    Private Function RightCheck(Optional begin As Boolean = False) As Boolean
        Dim LrBLL As New LabResultBLL
        Dim IPCou As Integer = 0
        Dim OPCou As Integer = 0
        IPCou = LrBLL.GetUserRightsCount(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "IP_SAMPLE_COLLECTION")
        OPCou = LrBLL.GetUserRightsCount(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "OP_SAMPLE_COLLECTION")
        ' Every type button is cleared first, so the branch below leaves at most one highlighted.
        _genFn.RunScript(Me, "$('.Type').removeClass('ActiveButton');", True)
        Me.ViewState("IPCount") = IPCou
        Me.ViewState("OPCount") = OPCou

        ' Example: IP count 2 and OP count 0 takes this branch, so only the IP button is visible
        ' and OP rows, summaries and panels are hidden on the client.
        If IPCou > 0 And OPCou <= 0 Then
            TypeAllButton.Visible = False
            TypeIPButton.Visible = True
            TypeOPButton.Visible = False
            If begin Then
                RadIp.Checked = True
                _genFn.RunScript(Me, " $('#DoctorContentPlaceHolder_TypeIPButton').addClass('ActiveButton');", True)
            End If
            _genFn.RunScript(Me, "$('.IPstyle').show();", True)
            _genFn.RunScript(Me, "$('.OP').hide();", True)
            _genFn.RunScript(Me, "$('.IPSUM').show();$('.DIVIP').show();", True)
            _genFn.RunScript(Me, "$('.OPSUM').hide();$('.DIVOP').hide();", True)

            Return True
        ElseIf IPCou <= 0 And OPCou > 0 Then
            TypeAllButton.Visible = False
            TypeIPButton.Visible = False
            TypeOPButton.Visible = True
            If begin Then
                RadOP.Checked = True
                _genFn.RunScript(Me, " $('#DoctorContentPlaceHolder_TypeOPButton').addClass('ActiveButton');", True)
            End If
            _genFn.RunScript(Me, "$('.IPstyle').hide();", True)
            _genFn.RunScript(Me, "$('.OP').show();", True)
            _genFn.RunScript(Me, "$('.IPSUM').hide();$('.DIVIP').hide();", True)
            _genFn.RunScript(Me, "$('.OPSUM').show();$('.DIVOP').show();", True)

            Return True
        ElseIf IPCou > 0 And OPCou > 0 Then
            TypeAllButton.Visible = True
            TypeIPButton.Visible = True
            TypeOPButton.Visible = True
            If begin Then
                RadAll.Checked = True
                _genFn.RunScript(Me, " $('#DoctorContentPlaceHolder_TypeAllButton').addClass('ActiveButton');", True)
            End If
            _genFn.RunScript(Me, "$('.IPstyle').show();", True)
            _genFn.RunScript(Me, "$('.OP').show();", True)
            _genFn.RunScript(Me, "$('.IPSUM').show();$('.DIVIP').show();", True)
            _genFn.RunScript(Me, "$('.OPSUM').show();$('.DIVOP').show();", True)

            Return True
        Else
            ' With no rights, All is still checked on first load, but every button and every row
            ' or summary class is hidden and the caller skips loading.
            TypeAllButton.Visible = False
            TypeIPButton.Visible = False
            TypeOPButton.Visible = False
            If begin Then
                RadAll.Checked = True
            End If
            _genFn.RunScript(Me, "$('.IP').hide();", True)
            _genFn.RunScript(Me, "$('.OP').hide();", True)
            _genFn.RunScript(Me, "$('.IPSUM').hide();$('.DIVIP').hide();", True)
            _genFn.RunScript(Me, "$('.OPSUM').hide();$('.DIVOP').hide();", True)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Fetches bill rows for the date range and search values, narrows them in memory with
    ''' DataTable.Select expressions built from rights and radio buttons, renders the result into
    ''' BillDetails and fills the summary counters. Parameters left empty add no condition; pgcode
    ''' and NS_CODE are the quoted, comma-separated code lists from the pickers. Any exception is
    ''' logged and reported with a client error message.
    ''' </summary>
    Public Sub LoadBillDetails(Optional PatientNo As String = "", Optional ptcode As String = "", Optional pgcode As String = "", Optional ByVal NS_CODE As String = "", Optional ByVal Bmno As String = "", Optional ByVal ipop As String = "")

        Try

            Dim LrBLL As New LabResultBLL
            Dim sb As New System.Text.StringBuilder
            Dim FilterCnd As String = ""
            Dim sqlCond As String
            Dim sqlVVCount, sqlVICount, sqlHCount, sqlIPCount, sqlOPCount, sqlEMCount As Integer
            Dim TypeCnd As String
            Dim Ipcnt As Integer = 0
            Dim OPcnt As Integer = 0

            ' Written by RightCheck; if it has not run, both read as 0 and no rights condition is
            ' applied.
            Ipcnt = Me.ViewState("IPCount")
            OPcnt = Me.ViewState("OPCount")
            TypeCnd = ""

            ' TypeCnd limits rows to the only type the user has rights for and also forces the
            ' matching main radio on; with both rights or neither it stays blank and adds nothing.
            If Ipcnt > 0 And OPcnt <= 0 Then
                TypeCnd = " [OPIP] ='I'   "
                radIPMain.Checked = True

            ElseIf Ipcnt <= 0 And OPcnt > 0 Then
                RadOPMain.Checked = True
                TypeCnd = " [OPIP] ='O'   "
            Else
                RadMainAll.Checked = True
                TypeCnd = " "
            End If
            sqlCond = ""
            ' sqlCond follows the main IP/OP radio; when neither IP main nor OP main is checked it
            ' allows both values.
            If radIPMain.Checked = True Then
                If sqlCond.Trim.Length > 0 Then
                    sqlCond = sqlCond & " AND [OPIP] ='I' "
                Else
                    sqlCond = " [OPIP] ='I' "
                End If


            ElseIf RadOPMain.Checked = True Then
                If sqlCond.Trim.Length > 0 Then
                    sqlCond = sqlCond & " AND [OPIP] ='O' "
                Else
                    sqlCond = " [OPIP] ='O' "
                End If

            Else
                sqlCond = " [OPIP] IN ('O','I') "

            End If
            ' The patient-type code is wrapped in single quotes for the Select expression, and
            ' quotes inside it are doubled so a code such as A'B becomes the literal 'A''B'.
            If ptcode <> "" Then
                If Ipcnt > 0 And OPcnt <= 0 Then
                    FilterCnd = " [OPIP] ='I' "
                ElseIf Ipcnt <= 0 And OPcnt > 0 Then
                    FilterCnd = " [OPIP] ='O' "
                End If
                If FilterCnd.Trim.Length > 0 Then
                    FilterCnd = FilterCnd & " AND [BMC_PTCODE]='" & ptcode.Replace("'", "''") & "'"
                Else
                    FilterCnd = " [BMC_PTCODE]='" & ptcode.Replace("'", "''") & "'"
                End If

            End If
            ' pgcode never enters FilterCnd here; it only triggers the rights-based type condition
            ' and loses its trailing comma before going to the data call.
            If pgcode <> "" Then
                If FilterCnd.Trim.Length = 0 And Ipcnt > 0 And OPcnt <= 0 Then
                    FilterCnd = " [OPIP] ='I' "
                ElseIf FilterCnd.Trim.Length = 0 And Ipcnt <= 0 And OPcnt > 0 Then
                    FilterCnd = " [OPIP] ='O' "
                End If
                pgcode = pgcode.TrimEnd(",")
            End If
            ' Each summary radio adds one condition: IP, OP, high priority H, VIP type VI, VVIP
            ' type VV or emergency flag Y. Apart from IP and OP, each first adds the rights-based
            ' type condition when FilterCnd is still empty, so a single-right user never sees the
            ' other type.
            If RadIp.Checked = True Then
                If FilterCnd.Trim.Length > 0 Then
                    FilterCnd = FilterCnd & " AND [OPIP] ='I' "
                Else
                    FilterCnd = " [OPIP] ='I' "
                End If

            ElseIf RadOP.Checked = True Then
                If FilterCnd.Trim.Length > 0 Then
                    FilterCnd = FilterCnd & " AND [OPIP] ='O' "
                Else
                    FilterCnd = " [OPIP] ='O' "
                End If

            ElseIf radHPSum.Checked = True Then
                If FilterCnd.Trim.Length = 0 And Ipcnt > 0 And OPcnt <= 0 Then
                    FilterCnd = " [OPIP] ='I' "
                ElseIf FilterCnd.Trim.Length = 0 And Ipcnt <= 0 And OPcnt > 0 Then
                    FilterCnd = " [OPIP] ='O' "
                End If
                If FilterCnd.Trim.Length > 0 Then
                    FilterCnd = FilterCnd & " AND [TSC_URGENT]='H' "
                Else
                    FilterCnd = " [TSC_URGENT]='H' "
                End If
            ElseIf radVIPSum.Checked = True Then
                If FilterCnd.Trim.Length = 0 And Ipcnt > 0 And OPcnt <= 0 Then
                    FilterCnd = " [BMC_IPOP] ='I' "
                ElseIf FilterCnd.Trim.Length = 0 And Ipcnt <= 0 And OPcnt > 0 Then
                    FilterCnd = " [BMC_IPOP] ='O' "
                End If
                If FilterCnd.Trim.Length > 0 Then
                    FilterCnd = FilterCnd & " AND [PTC_PTTYPE]='VI' "
                Else
                    FilterCnd = " [PTC_PTTYPE]='VI' "
                End If
            ElseIf RadVVIPSum.Checked = True Then
                If FilterCnd.Trim.Length = 0 And Ipcnt > 0 And OPcnt <= 0 Then
                    FilterCnd = " [OPIP] ='I' "
                ElseIf FilterCnd.Trim.Length = 0 And Ipcnt <= 0 And OPcnt > 0 Then
                    FilterCnd = " [OPIP] ='O' "
                End If
                If FilterCnd.Trim.Length > 0 Then
                    FilterCnd = FilterCnd & " AND [PTC_PTTYPE]='VV' "
                Else
                    FilterCnd = " [PTC_PTTYPE]='VV' "
                End If
            ElseIf radEmerg.Checked = True Then
                If FilterCnd.Trim.Length = 0 And Ipcnt > 0 And OPcnt <= 0 Then
                    FilterCnd = " [OPIP] ='I' "
                ElseIf FilterCnd.Trim.Length = 0 And Ipcnt <= 0 And OPcnt > 0 Then
                    FilterCnd = " [OPIP] ='O' "
                End If
                If FilterCnd.Trim.Length > 0 Then
                    FilterCnd = FilterCnd & " AND [BMC_ER]='Y' "
                Else
                    FilterCnd = " [BMC_ER]='Y' "
                End If
            Else
                ' With no summary radio checked, only the rights-based type condition is added,
                ' and only when nothing else has filled FilterCnd.
                If FilterCnd.Trim.Length = 0 And Ipcnt > 0 And OPcnt <= 0 Then
                    FilterCnd = " [OPIP] ='I' "
                ElseIf FilterCnd.Trim.Length = 0 And Ipcnt <= 0 And OPcnt > 0 Then
                    FilterCnd = " [OPIP] ='O' "
                End If
            End If
            ' A date box that does not parse as dd/MM/yyyy falls back to today and is rewritten,
            ' so the user sees the date that was actually used.
            Dim Fdate, Tdate As Date
            Dim FdBlnValid, TdBlnValid As Boolean
            FdBlnValid = _genFn.ConvertToDate(txtFdate.Value, Fdate, "dd/MM/yyyy")
            If FdBlnValid = False Then
                Fdate = Date.Today
                txtFdate.Value = _genFn.GetDateString(Fdate, "dd/MM/yyyy")
            End If

            TdBlnValid = _genFn.ConvertToDate(txtTdate.Value, Tdate, "dd/MM/yyyy")
            If TdBlnValid = False Then
                Tdate = Date.Today
                txtTdate.Value = _genFn.GetDateString(Tdate, "dd/MM/yyyy")
            End If
            ' The data call receives the search values; the IP/OP, rights and summary conditions
            ' are applied afterwards in memory so the counters below can be computed from the same
            ' rows.
            DtBillDet = New SampleCollectionBLL().GetCurrentDayBill(PatientNo, Session("HoCode").ToString.Trim, "", NS_CODE.Trim, pgcode.Trim, Fdate, Tdate, "Y", Bmno, txtPatName.Value, ipop, txtSeriveNo.Value.Trim, txtmobileno.Value.Trim, "")
            If DtBillDet.Rows.Count > 0 Then
                Dim tempDataTable As DataTable
                ' A copy is kept so the counter queries run on their own table, apart from the
                ' rows used for the listing.
                tempDataTable = DtBillDet.Copy
                Dim strCond As String = ""
                ' Example: IP-only rights, no search values and no summary radio give sqlCond,
                ' FilterCnd and TypeCnd all equal to [OPIP] ='I', so strCond becomes three copies
                ' joined by AND, which selects the same rows as one.
                If sqlCond.Trim.Length > 0 Then
                    If FilterCnd.Trim.Length > 0 Then
                        strCond = sqlCond & " AND " & FilterCnd
                    Else
                        strCond = sqlCond

                    End If

                Else
                    strCond = FilterCnd

                End If
                ' TypeCnd is appended only to a non-empty strCond, with a lower-case and that
                ' Select treats the same as AND.
                If TypeCnd.Trim.Length > 0 AndAlso strCond.Trim.Length > 0 Then
                    strCond = strCond & " and " & TypeCnd
                End If
                ''----------------MAinDataTable----------
                Dim tempDtMain As New DataTable
                ' CopyToDataTable throws on an empty row set, so the match count is checked first
                ' and tempDtMain stays an empty table when nothing matches; matching rows are
                ' sorted newest bill first.
                If DtBillDet.Select(strCond).Count > 0 Then
                    tempDtMain = DtBillDet.Select(strCond, "BILLDATE DESC").CopyToDataTable

                End If
                ''--------------- end master Item
                If tempDtMain.Rows.Count > 0 Then
                    ' The table is built as one HTML string; the runat attributes inside are plain
                    ' text in InnerHtml and create no server controls, so row values reach the
                    ' client only through hidden inputs and data- attributes.
                    sb.AppendLine("<table id='tblMasterItems' border='0' cellpadding='5' cellspacing='0' class='CommonTable' Style = 'margin-bottom: 0px;padding:0px; margin-top: 0px; line-height: 15px; cursor: pointer;text-align: left;width:100%;'>")
                    sb.AppendLine("<thead>")
                    sb.AppendLine("<tr>")
                    sb.AppendLine("<th style='width: 3%;text-align:left;'>")
                    sb.AppendLine("<b>S#</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 6%;'>")
                    sb.AppendLine("<b>IP/OP</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 5%;'>")
                    sb.AppendLine("<b>Bill#</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 16%;'>")
                    sb.AppendLine("<b>Date</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 8%;'>")
                    sb.AppendLine("<b>Type</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 10%;'>")
                    sb.AppendLine("<b>Patient ID</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 11%;'>")
                    sb.AppendLine("<b>Patient Name</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 7%;'>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 10%;'>")
                    sb.AppendLine(" <b>Nursing Station</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 6%;'>")
                    sb.AppendLine("<b>Bed No</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 14%;'>")
                    sb.AppendLine("<b>Counter</b>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 3%;'>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("<th style='width: 2%;'>")
                    sb.AppendLine("</th>")
                    sb.AppendLine("</tr>")
                    sb.AppendLine("</thead>")
                    Dim slno As Integer = 0
                    For Each dr As DataRow In tempDtMain.Rows
                        ' Each row passes itself to the client CollectSample handler on click; the
                        ' hidden inputs in its cells carry the bill and patient values.
                        sb.AppendLine("<tr onclick='CollectSample(this);'>")
                        sb.AppendLine("<td style='width: 3%;text-align:left;'>")
                        slno = slno + 1
                        ' slno is a display serial counted from 1 in the sorted order, not a
                        ' stored value.
                        sb.AppendLine(slno)
                        sb.AppendLine("<input id='hidSlno' type='hidden' runat='server' value='" & slno & "' />")
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 6%;'>")
                        If dr("OPIP") = "I" Then
                            sb.AppendLine("<div class='IPstyle Legend'>IP</div>")
                        Else
                            sb.AppendLine("<div class='OP Legend'>OP</div>")
                        End If
                        ' Values written into markup go through HtmlField, which turns DBNull into
                        ' an empty string and HTML-encodes the rest.
                        sb.AppendLine("<input id='hidIPOP' type='hidden' runat='server' value='" & HtmlField(dr("OPIP")) & "' />")
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 5%;' class='EnableSelection'>")
                        sb.AppendLine(HtmlField(dr("BillNo")))
                        sb.AppendLine("<input id='hidBillNo' type='hidden' runat='server' value='" & HtmlField(dr("BillNo")) & "' />")
                        sb.AppendLine("<input id='hidBillSlno' type='hidden' runat='server' value='" & HtmlField(dr("BillSlno")) & "' />")
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 16%;'>")
                        ' BillDate must hold a date here; CDate on DBNull throws and the whole
                        ' load ends in the catch block below.
                        sb.AppendLine(CDate(dr("BillDate")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture))
                        sb.AppendLine("<input id='hidBillDate' type='hidden' runat='server' value='" & HtmlField(dr("BillDate")) & "' />")
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 8%;'>")
                        ' A DBNull bill type shows as a single space in the cell, while the hidden
                        ' input gets an empty value.
                        sb.AppendLine(HtmlField(If(IsDBNull(dr("BillType")), " ", dr("BillType"))))
                        sb.AppendLine("<input id='hidBillType' type='hidden' runat='server' value='" & HtmlField(dr("BillType")) & "' />")
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td  class='EnableSelection' style='width: 10%;'>")
                        sb.AppendLine(HtmlField(dr("PtNo")))
                        sb.AppendLine("<input id='hidPatientNo' type='hidden' runat='server' value='" & HtmlField(dr("PtNo")) & "' />")
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td  class='EnableSelection' style='width: 11%;' title='" & HtmlField(dr("PtName")) & "'>")
                        ' Names longer than 20 characters after trimming are cut to their first 20
                        ' plus "..."; a 26-character name shows 20 characters and the ellipsis,
                        ' with the full name kept in the title.
                        sb.AppendLine(HttpUtility.HtmlEncode(If(dr("PtName").ToString().Trim().Length > 20, Left(dr("PtName").ToString(), 20).Trim() + "...", dr("PtName").ToString())))
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td>")


                        ' Type VV shows the VVIP icon, VI the VIP icon, and any other type shows
                        ' none.
                        sb.AppendLine(If(dr("PTC_PTTYPE") = "VV", "<img src='../Img/vvip.png' style='float: right;padding:2px;' alt='VVIP' title='VVIP' />", (If(dr("PTC_PTTYPE") = "VI", "<img src='../Img/vip.png' style='float: right;padding:2px;' alt='VIP' title='VIP' />", ""))))

                        sb.AppendLine(If(dr("BMC_ER") = "Y", "<img id='imgEmergency' src='../img/emergency.png' style='float: right;' alt='Emergency img' title='Mark as Emergency' width='16px'>", ""))

                        sb.AppendLine("<div class='InfectionFlag' data-infdisptno='" & HtmlField(dr("PtNo")) & "'>")
                        ' VL_DISEASES and CN_DISEASES are compared as numbers; each positive count
                        ' adds one disease icon with its own class.
                        sb.AppendLine(If(dr("VL_DISEASES") > 0, "<img id='imgalert' class='Vulnerable' src='../img/Diseases.png' alt='alert img'width='16px'>", ""))
                        sb.AppendLine(If(dr("CN_DISEASES") > 0, "<img id='imgalert' class='Contagious Vulnerable' src='../img/Diseases.png' alt='alert img' width='16px'>", ""))
                        sb.AppendLine("</div>")
                        ' The DBNull check comes first because comparing DBNull with "H" throws in
                        ' late-bound Visual Basic.
                        sb.AppendLine(If(Not IsDBNull(dr("TSC_URGENT")), If(dr("TSC_URGENT") = "H", "<div class='Legend Priority HPSUM' style='float:right;padding: 1px;' title='High Priority Requests'><b>HP</b></div>", ""), ""))

                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 10%;' title='" & HtmlField(dr("NURSTATIONS")) & "'>")
                        ' Station names are cut the same way, but after 18 characters.
                        sb.AppendLine(HttpUtility.HtmlEncode(If(dr("NURSTATIONS").ToString().Trim().Length > 18, Left(dr("NURSTATIONS").ToString(), 18).Trim() + "...", dr("NURSTATIONS").ToString())))
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 6%;' title='" & HtmlField(dr("bedno")) & "'>")
                        sb.AppendLine(HtmlField(dr("bedno")))
                        sb.AppendLine("</td>")

                        ' A DBNull counter becomes a space; a value longer than 20 characters
                        ' after trimming is cut to its first 20 plus "...".
                        Dim scounter = If(IsDBNull(dr("Counter")), " ", dr("Counter"))
                        sb.AppendLine("<td style='width: 14%;' title='" & HtmlField(scounter) & "'>")
                        sb.AppendLine(HtmlField(If(Len(Trim(scounter)) > 20, Left(scounter, 20).Trim + "...", scounter)))
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 3%;'>")
                        ' Two allergy lookups, types D and X with a limit of 50, run for every
                        ' listed row, so render time grows with the row count.
                        Dim AllergyBLL As New AllergiesBLL
                        Dim dtAllergy As DataTable
                        Dim dtIntolerance As DataTable
                        If Not IsDBNull(dr("PtNo")) Then
                            dtAllergy = AllergyBLL.RetrieveAsDt(dr("PtNo"), 50, "D")
                            dtIntolerance = AllergyBLL.RetrieveAsDt(dr("PtNo"), 50, "X")

                            ' The allergy icon appears when either lookup returns any row.
                            If (Not IsNothing(dtAllergy) And dtAllergy.Rows.Count > 0) Or (Not IsNothing(dtIntolerance) And dtIntolerance.Rows.Count > 0) Then
                                sb.AppendLine("<div runat='server' id='divAllergyIndications' class='AllergyFlag'>")
                                sb.AppendLine("<div " & If(IsDBNull(dr("PtNo")), "style='display:none'", "") & "")
                                sb.AppendLine("data-allergyptno='" & HtmlField(dr("PtNo")) & "' id='divAllergy' title='Allergy'>")
                                sb.AppendLine("<img id='imgAllergy' class='Allergy' src='../img/AlergyRed.png' alt='allergy img'")
                                sb.AppendLine("height='20px'>")
                                sb.AppendLine("</div>")
                                sb.AppendLine("</div>")
                            End If

                        End If
                        sb.AppendLine("</td>")
                        sb.AppendLine("<td style='width: 2%;'>")
                        ' The procedure icon carries the bill number, bill serial and patient
                        ' number as data attributes for client script.
                        sb.AppendLine("<div runat='server' id='divLoadProcedures' class='ProcedureFlag'  ")
                        sb.AppendLine("data-billNo='" & HtmlField(dr("BillNo")) & "' data-ptno='" & HtmlField(dr("PtNo")) & "' data-billslno='" & HtmlField(dr("BillSlno")) & "'  >")
                        sb.AppendLine("<img id='imgProcedure' style=' height: 16px;padding: 3px;' class='procedure' src='../img/labresult-icon.png' alt='procedure img'")
                        sb.AppendLine("height='20px'>")
                        sb.AppendLine("</div>")
                        sb.AppendLine("</td>")
                        sb.AppendLine("</tr>")
                    Next
                    sb.AppendLine("</table>")
                    BillDetails.InnerHtml = sb.ToString()
                    ' With exactly one matching row and hidtrclicked "N", the row is clicked on
                    ' the client automatically, running its CollectSample handler.
                    If tempDtMain.Rows.Count = 1 Then
                        If hidtrclicked.Value = "N" Then
                            _genFn.RunScript(Me, "$('#tblMasterItems tbody tr:first').click();", True)
                        End If
                    End If

                Else
                    BillDetails.InnerHtml = "No Data Found"
                    _genFn.RunScript(Me, "ShowError('Warning','No data found')", True)
                End If

                ' Every counter adds one condition to strCond, so counts reflect the active
                ' filters; with the IP radio on, the OP count is 0. divtotReq shows the number of
                ' rows matching strCond.
                If strCond.Trim.Length > 0 Then
                    sqlVVCount = tempDataTable.Select(strCond & " and " & "[PTC_PTTYPE]='VV'").Count
                    sqlVICount = tempDataTable.Select(strCond & " and " & "[PTC_PTTYPE]='VI'").Count
                    sqlIPCount = tempDataTable.Select(strCond & " and " & "[OPIP] ='I'").Count
                    sqlOPCount = tempDataTable.Select(strCond & " and " & "[OPIP] ='O'").Count
                    sqlEMCount = tempDataTable.Select(strCond & " and " & "[BMC_ER] ='Y'").Count
                    sqlHCount = tempDataTable.Select(strCond & " and " & "[TSC_URGENT] ='H'").Count
                    divtotReq.InnerText = tempDataTable.Select(strCond).Count
                Else
                    sqlVVCount = tempDataTable.Select("[PTC_PTTYPE]='VV'").Count
                    sqlHCount = tempDataTable.Select("[TSC_URGENT]='H'").Count
                    sqlIPCount = tempDataTable.Select("[OPIP] ='I'").Count
                    sqlOPCount = tempDataTable.Select("[OPIP] ='O'").Count
                    sqlEMCount = tempDataTable.Select("[BMC_ER] ='Y'").Count
                    sqlVICount = tempDataTable.Select(" [PTC_PTTYPE]='VI'").Count
                    divtotReq.InnerText = tempDataTable.Select().Count
                End If


                ' The same six counts are written to both the summary tiles and the request
                ' counters.
                VIPCount.InnerText = sqlVICount
                VVIPCount.InnerText = sqlVVCount
                HPCount.InnerText = sqlHCount
                DivIPCount.InnerText = sqlIPCount
                DivOpCount.InnerText = sqlOPCount
                DivEmrgCount.InnerText = sqlEMCount


                divVvipReq.InnerText = sqlVVCount
                divVipreq.InnerText = sqlVICount
                divHpReq.InnerText = sqlHCount
                divIp.InnerText = sqlIPCount
                divOP.InnerText = sqlOPCount
                divEmerg.InnerText = sqlEMCount

                ' After a load that returned rows, focus moves to the patient ID box.
                txtID.Focus()
            Else
                ' When the data call returns no rows, the counters keep the values they had.
                BillDetails.InnerHtml = "No Data Available"
            End If


        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & _
                HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error in loading bill details ');", True)
        End Try
    End Sub
    ''' <summary>
    ''' DBNull becomes an empty string; any other value goes through CStr.
    ''' </summary>
    Protected Function NULLcheck(ByVal ObjData As Object) As String
        If IsDBNull(ObjData) Then
            NULLcheck = ""
        Else
            NULLcheck = CStr(ObjData)
        End If
    End Function

    ''' <summary>
    ''' Used for every row value placed in markup, so DBNull and HTML-special characters are both
    ''' handled in one place.
    ''' </summary>
    Private Function HtmlField(ByVal ObjData As Object) As String
        Return HttpUtility.HtmlEncode(NULLcheck(ObjData))
    End Function

#End Region



#Region "Fill Procedures"
    ''' <summary>
    ''' Builds the procedure-group picker HTML sorted by description and appends every group code,
    ''' quoted and comma-terminated, to hdnNSCode. Groups come from the Module query value and the
    ''' user code. A group is checked when hdnNSCode was empty on entry or contains its code as a
    ''' substring; the only call in this file runs while hdnNSCode is empty, so every group starts
    ''' checked. An empty result clears and hides the picker.
    ''' </summary>
    Public Sub FillProcedures()
        Dim DtProcedures As DataTable
        Dim Htmlstring, slctd, chkd, pgcode As String
        Htmlstring = ""
        slctd = ""
        chkd = ""

        Dim k As Integer = 0
        Dim LBLL As New LabResultBLL
        DtProcedures = LBLL.GetProcedureGroups(Request("Module"), Session("UserCode"))

        ' Read before the loop changes hdnNSCode, so the checked state depends only on the value
        ' on entry.
        pgcode = hdnNSCode.Value
        If DtProcedures.Rows.Count > 0 Then
            Htmlstring = "<ul style='padding:0px;margin-top:0px;min-width:230px !important'>" & "<span style='line-height: 18px;margin-left:0px;width:100%;box-sizing:border-box;margin-top: 0px;' class='DocSelTitle'>" & "<input type='checkbox' id='ChkAll' runat='server' style='float: left;margin-right: 19px;left:6px;top:2px'/>Change Procedure Groups" & "</span> " & "<img id='imgNurseClose' src='../Img/whiteclose.png' title='Close' class='BoxClose'" & " style='background: rgb(100, 93, 93);opacity: unset;width: 14px;background: rgb(211, 71, 27);top:6px; height: 14px;padding:3px;margin-right: 0px;margin-top:18px;'>"
            Htmlstring = Htmlstring & "<div style='width:100%;box-sizing:border-box;max-height:265px;margin-bottom:5px;overflow-y:auto'>"
            Dim drrow As DataRow
            For Each drrow In DtProcedures.Select("", "PGC_DESC")
                If pgcode <> "" Then
                    If pgcode.Contains(drrow.Item("PG_CODE").ToString()) Then
                        slctd = " class='Active' "
                        chkd = " checked='checked' "
                    Else
                        slctd = ""
                        chkd = ""
                    End If
                Else
                    slctd = " class='Active' "
                    chkd = " checked='checked' "
                End If

                k = k + 1
                ' Descriptions are trimmed and turned into proper case before encoding; checkbox
                ' ids run chkProcedure1, chkProcedure2 and so on.
                Htmlstring = Htmlstring & "<li data-Nscode='" & HtmlField(drrow.Item("PG_CODE")) & "'><a style='width:100% !important;box-sizing:border-box;height:30px;' href='#' " & slctd & "><input type='checkbox' " & chkd & " id=chkProcedure" & k.ToString() & " style='float: left;margin-right: 19px;top: 3px;'/>" & HttpUtility.HtmlEncode(Trim(StrConv(Trim(drrow.Item("PGC_DESC")), VbStrConv.ProperCase))) & "</a></li>"
                ' After groups A and B the field holds "'A','B',"; callers trim the final comma.
                hdnNSCode.Value = hdnNSCode.Value.Trim() & "'" & drrow.Item("PG_CODE") & "',"
            Next
            Htmlstring = Htmlstring & "</ul>"
            Htmlstring = Htmlstring & "<div style='width:100%;box-sizing:border-box;text-align:center;background-color: #f1f1f1;'>"
            Htmlstring = Htmlstring & "<input type='button' class='NewButton' id='btnNurseOk' value='OK' runat='server' style='width: 55px;margin-left: 0px !important;margin-top: 5px;margin-bottom: 5px;'/>"
            Htmlstring = Htmlstring & "<input type='button' class='NewButton' id='btnNurseClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px' />"
            Htmlstring = Htmlstring & "</div>"
            divNurseStationSel.InnerHtml = Htmlstring
        Else
            divNurseStationSel.InnerHtml = ""
            _genFn.RunScript(Me, "$('#divNurseStationSel').hide();", True)
        End If
 
    End Sub
#End Region
    
    ''' <summary>
    ''' Reloads the list from the search boxes, passing the patient ID and bill number as typed;
    ''' unlike btnshow, the ID is not converted, the bill number is not padded and the dates are not
    ''' compared. An empty patient-type box clears hidptype so no patient-type condition is added.
    ''' </summary>
    Protected Sub btndummy_ServerClick(sender As Object, e As EventArgs) Handles btndummy.ServerClick
        If txtserpattype.Value = "" Then
            hidptype.Value = ""
        End If
        Dim ipop As String = Trim(hidCuripop.Value)
        LoadBillDetails(txtID.Value.Trim, hidptype.Value, hdnNSCode.Value.Trim.TrimEnd(","), hidNurSations.Value.TrimEnd(","), txtBillID.Value.Trim, ipop)
        ' Set after the load, so the single-row auto-click during this load used the earlier
        ' value; later loads will auto-click again.
        hidtrclicked.Value = "N"
        ' Highlights the IP/OP/ALL button again, since the load above may have registered scripts
        ' that changed the active buttons.
        Select Case hidCuripop.Value
            Case "I"
                _genFn.RunScript(Me, "$('.ALL').removeClass('ActiveButton');$('.DPButtonMiddle').addClass('ActiveButton');", True)

            Case "O"
                _genFn.RunScript(Me, "$('.ALL').removeClass('ActiveButton');$('.OIButtonRight').addClass('ActiveButton');", True)

            Case "ALL"
                _genFn.RunScript(Me, "$('.ALL').removeClass('ActiveButton');$('.IOButtonLeft').addClass('ActiveButton');", True)

        End Select
    End Sub

#Region "Fill Nursing stations"
    ''' <summary>
    ''' Builds the nursing-station picker HTML for the HoCode session value, sorted by description,
    ''' and appends every station code, quoted and comma-terminated, to hidNurSations. A station is
    ''' checked when hidNurSations was empty on entry or contains its code as a substring. It runs
    ''' on each first load without a guard, so codes are appended to whatever the field holds at
    ''' that point. An empty result clears and hides the picker.
    ''' </summary>
    Public Sub FillNursingStation()
        Dim DtNursingStations As DataTable
        Dim Htmlstring, slctd, chkd, nscode As String
        Htmlstring = ""
        slctd = ""
        chkd = ""

        Dim k As Integer = 0
        DtNursingStations = New LabResultBLL().GetNursingStationList("", Session("HoCode").ToString())

        ' Read before the loop appends to hidNurSations, so the checked state follows the value on
        ' entry.
        nscode = hidNurSations.Value
        If DtNursingStations.Rows.Count > 0 Then
            Htmlstring = "<ul style='padding:0px;margin-top:0px;min-width:230px !important'>" & "<span style='line-height: 18px;margin-left:0px;width:100%;box-sizing:border-box;margin-top: 0px;' class='DocSelTitle'>" & "<input type='checkbox' id='ChkNAll' runat='server' style='float: left;margin-right: 19px;left:6px;top:2px'/>Change Nursing Stations" & "</span> " & "<img id='imgNClose' src='../Img/whiteclose.png' title='Close' class='BoxClose'" & " style='background: rgb(100, 93, 93);opacity: unset;width: 14px;background: rgb(211, 71, 27);top:6px; height: 14px;padding:3px;margin-right: 0px;margin-top:18px;'>"
            Htmlstring = Htmlstring & "<div style='width:100%;box-sizing:border-box;max-height:265px;margin-bottom:5px;overflow-y:auto'>"
            Dim drrow As DataRow
            For Each drrow In DtNursingStations.Select("", "NSC_DESC")
                If nscode <> "" Then
                    If nscode.Contains(drrow.Item("NS_CODE").ToString()) Then
                        slctd = " class='Active' "
                        chkd = " checked='checked' "
                    Else
                        slctd = ""
                        chkd = ""
                    End If
                Else
                    slctd = " class='Active' "
                    chkd = " checked='checked' "
                End If

                k = k + 1
                ' Checkbox ids run chkNProcedure1, chkNProcedure2 and so on, and descriptions are
                ' trimmed and turned into proper case.
                Htmlstring = Htmlstring & "<li data-Nscode='" & HtmlField(drrow.Item("NS_CODE")) & "'><a style='width:100% !important;box-sizing:border-box;height:30px;' href='#' " & slctd & "><input type='checkbox' " & chkd & " id=chkNProcedure" & k.ToString() & " style='float: left;margin-right: 19px;top: 3px;'/>" & HttpUtility.HtmlEncode(Trim(StrConv(Trim(drrow.Item("NSC_DESC")), VbStrConv.ProperCase))) & "</a></li>"

                ' After stations X and Y the field holds "'X','Y',"; callers trim the final comma.
                hidNurSations.Value = hidNurSations.Value.Trim() & "'" & drrow.Item("NS_CODE") & "',"
            Next
            Htmlstring = Htmlstring & "</ul>"
            Htmlstring = Htmlstring & "<div style='width:100%;box-sizing:border-box;text-align:center;background-color: #f1f1f1;'>"
            Htmlstring = Htmlstring & "<input type='button' class='NewButton' id='btnNOk' value='OK' runat='server' style='width: 55px;margin-top: 5px;margin-bottom: 5px;'/>"
            Htmlstring = Htmlstring & "<input type='button' class='NewButton' id='btnNClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px' />"
            Htmlstring = Htmlstring & "</div>"
            divNurstations.InnerHtml = Htmlstring
        Else
            divNurstations.InnerHtml = ""
            _genFn.RunScript(Me, "$('#divNurstations').hide();", True)
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Handles the show button: checks the date range, normalises the search values, refreshes the
    ''' token banner and reloads the list. Exceptions are only logged.
    ''' </summary>
    Protected Sub btnshow_ServerClick(sender As Object, e As EventArgs) Handles btnshow.ServerClick
        Try
            Dim fromdate, todate As Date
            Dim blnFdate, bTdate As Boolean
            blnFdate = _genFn.ConvertToDate(txtFdate.Value, fromdate, "dd/MM/yyyy")
            bTdate = _genFn.ConvertToDate(txtTdate.Value, todate, "dd/MM/yyyy")
            ' A From date after the To date shows a warning, resets the range to yesterday and
            ' today, and returns without reloading.
            If fromdate > todate Then
                _genFn.RunScript(Me, "ShowError('Warning','From date should not be greater than To date')", True)
                txtFdate.Value = _genFn.GetDateString(Date.Now.AddDays(-1), "dd/MM/yyyy")
                txtTdate.Value = _genFn.GetDateString(Date.Now, "dd/MM/yyyy")
                Exit Sub
            End If
            Dim bmno As String = ""

            Dim PatientNo As String = ""

            ' The entered patient ID goes through PatientNumberConvert and the result is written
            ' back, so the box shows the value actually searched.
            If txtID.Value.Trim.Length > 0 Then
                PatientNo = txtID.Value
                PatientNo = New PatientBLL().PatientNumberConvert(PatientNo)
                txtID.Value = PatientNo
            End If
            ' The bill number is left-padded with zeros to six characters, e.g. "123" becomes
            ' "000123"; longer values are unchanged.
            If txtBillID.Value.Trim.Length > 0 Then
                bmno = txtBillID.Value
                bmno = bmno.PadLeft(6, "0"c)
            End If
            Dim ipop As String = ""
            ' Only I, O and ALL are passed through; any other hidCuripop value leaves ipop empty.
            Select Case hidCuripop.Value
                Case "I"
                    ipop = "I"
                Case "O"
                    ipop = "O"
                Case "ALL"
                    ipop = "ALL"
            End Select


            ' Same token logic as on first load, but display is set to block explicitly because an
            ' earlier request may have hidden the banner.
            If Request("DisplayToken") = "Y" Then
                Dim DtToken As DataTable
                DtToken = New SampleCollectionBLL().GetTokenNumber()
                If DtToken.Rows.Count > 0 Then
                    If Not IsDBNull(DtToken.Rows(0).Item("lasttoken")) And Not IsDBNull(DtToken.Rows(0).Item("billdate")) Then
                        DivToken.Style.Add("display", "block")
                        lblToken.InnerText = DtToken.Rows(0).Item("lasttoken") & " " & " at " & " " & _genFn.GetDateString(DtToken.Rows(0).Item("billdate"), "dd/MM/yyyy hh:mm:ss tt")
                    Else
                        DivToken.Style.Add("display", "none")
                    End If
                Else
                    DivToken.Style.Add("display", "none")
                End If
            Else
                DivToken.Style.Add("display", "none")
            End If

            ' Uses the normalised patient ID and bill number, with the picker code lists trimmed
            ' of their trailing commas.
            LoadBillDetails(PatientNo, hidptype.Value, hdnNSCode.Value.Trim.TrimEnd(","), hidNurSations.Value.TrimEnd(","), bmno, ipop)
        Catch ex As Exception
            ' Load errors are already handled inside LoadBillDetails; this catch logs failures
            ' from the checks and token lookup.
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & _
                HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
   
End Class
