' Manages the TV display messages of the clinic group held in Session("HoCode"). It lists the
' messages, opens an entry panel to add or edit one, validates and saves it, and deletes one after
' a client-side confirmation. A message is text ("TT") or video ("VD", either an uploaded file "F"
' or a link "L"). It runs daily between two times ("T") or over a dated period ("P"), and shows in
' all clinics ("AC"), in chosen clinics ("SC") or on chosen devices of one clinic ("SD"). The
' hidden field hdnTsnSlNo ties the steps together: Edit sets it, save copies it into the DTO as
' the serial number, and the add, close and successful-save paths blank it. Each event handler
' catches any exception and only logs it with the method name and request URL, so a failure leaves
' the page as it was and shows the user nothing.
Imports System.Data
Imports Cylaza.Sysatro.CAS.Core
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Sysatro.CAS.Domain
Partial Class TV_TVMessages
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' One helper and one business-layer object per page instance, and so per request. Every method
    ''' here goes through them for client scripts, logging and data.
    ''' </summary>
    Dim _GenFun As New GenFunction
    Dim _TVDisplaySystemBLL As New TVDisplaySystemBLL
    ''' <summary>
    ''' Refilled on every load, first visit and postback alike, from the configured video file
    ''' types. It is Public, so it can be read from outside the class.
    ''' </summary>
    Public sAllowedTypes As String
    ''' <summary>
    ''' CheckSession runs before anything else. If it throws, the catch logs the error and nothing
    ''' below runs. The repeater and both clinic lists are filled only on the first request, so a
    ''' postback does not rebind them and wipe the user's selections.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _GenFun.CheckSession()
            If Not IsPostBack Then
                FillMsgRepeater()
                FillClinic()
                FillSpecificClinics()
            End If
            Dim _AppsettingsBLL As New AppsettingsBLL
            ' Fetched again on every request. ViewState receives the upper-cased list only when it
            ' is not blank, so a blank setting leaves whatever ViewState held from an earlier
            ' request.
            sAllowedTypes = _AppsettingsBLL.GetVideoFileTypes()
            If sAllowedTypes.Trim <> "" Then
                ViewState("sFileTypes") = sAllowedTypes.ToUpper
            End If
            ' Client initialisation scripts are queued on every load, postbacks included, so the
            ' date picker and the row and type toggles run after each round trip.
            _GenFun.RunScript(Me, "Drawpicker();showhidetr();showhidetype();", True)
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the messages of the session's group. When rows come back, it binds the repeater and
    ''' runs SetDatatable with the panel toggles. With no rows, the client shows the info box and
    ''' hides the list instead. First load, save, close and delete each call it, so the list shows
    ''' the latest data after them.
    ''' </summary>
    Sub FillMsgRepeater()
        Try
            Dim _DT As DataTable = _TVDisplaySystemBLL.GetTVMessages(Session("HoCode"))
            If Not IsNothing(_DT) And _DT.Rows.Count > 0 Then
                DivViewMsgs.Visible = True
                divAddMessage.Visible = True
                RptView.DataSource = _DT
                RptView.DataBind()
                _GenFun.RunScript(Me, "SetDatatable();showhidetr();showhidetype();", True)
            Else
                divAddMessage.Visible = True
                _GenFun.RunScript(Me, "$('#infodiv').show();$('#DivViewMsgs').hide();showhidetr();showhidetype();", True)
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the multi-select clinic list with MHC_DESC as text and MH_CODE as value. The SC save
    ''' sends these values, and Edit matches them against the stored MH_CODE. An empty result leaves
    ''' the list as it was, and no placeholder is added here.
    ''' </summary>
    Public Sub FillClinic()
        Try
            Dim _DT As DataTable = _TVDisplaySystemBLL.GetMultiClinic()
            If Not IsNothing(_DT) And _DT.Rows.Count > 0 Then
                DivViewMsgs.Visible = True
                LSTMultiClinic.Items.Clear()
                LSTMultiClinic.DataSource = _DT
                LSTMultiClinic.DataTextField = "MHC_DESC"
                LSTMultiClinic.DataValueField = "MH_CODE"
                LSTMultiClinic.DataBind()
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the single clinic dropdown with the same columns, but from GetClinic. A placeholder is
    ''' put at index 0, which is why every check elsewhere treats SelectedIndex above 0 as a real
    ''' clinic.
    ''' </summary>
    Public Sub FillSpecificClinics()
        Try
            Dim _DT As DataTable = _TVDisplaySystemBLL.GetClinic()
            If Not IsNothing(_DT) And _DT.Rows.Count > 0 Then
                DivViewMsgs.Visible = True
                ddlClinic.Items.Clear()
                ddlClinic.DataSource = _DT
                ddlClinic.DataTextField = "MHC_DESC"
                ddlClinic.DataValueField = "MH_CODE"
                ddlClinic.DataBind()
                ' Inserted after DataBind, because binding rebuilds the item list and would drop
                ' an item added before it.
                ddlClinic.Items.Insert(0, "----Select-----")
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: content, schedule, target, then the overlap check for videos;
    ''' only after all of them is the DTO built and saved. Each failure shows a warning, queues the
    ''' row toggles again, calls divVisibility to restore the matching panels and leaves before
    ''' anything is saved.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            Dim _TVMessagesDto As New TVMessagesDto
            Dim _TVMulticlinicsDto As New TVMulticlinicsDto
            Dim _List As New List(Of TVMulticlinicsDto)
            Dim _TVSpecificDisplaysDto As New TVSpecificDisplaysDto
            Dim _listDisplay As New List(Of TVSpecificDisplaysDto)
            ' The message type decides which content field is required. "TT" checks only the text.
            ' Any other type lets cmbType choose between file and link, and a cmbType that is
            ' neither F nor L passes with no content check.
            If cmbMsgType.Value = "TT" Then
                If txtMsg.Value = "" Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please enter message');", True)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
            ElseIf cmbType.Value = "F" Then
                If hifilepath.Value = "" Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please upload a file');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
            ElseIf cmbType.Value = "L" Then
                If txtLink.Value = "" Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please enter a link');", False)
                    divVisibility()
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    txtLink.Focus()
                    Exit Sub
                End If
            End If
            ' These values stay at their defaults unless the matching schedule branch fills them;
            ' the period branch also fills the time-of-day pair for the overlap check. The save
            ' reads the pair the schedule type set.
            Dim _ConvertedFrom As DateTime, _ConvertedTo As DateTime
            Dim _ConvertedFromWithDT As DateTime, _ConvertedToWithDT As DateTime
            ' Both period fields must parse in the exact "dd/MM/yyyy HH:mm" form, the same form
            ' Edit writes into them. Equal from and to values pass, because only a later start is
            ' refused.
            If cmbScheduleType.Value = "P" Then
                If txtPeriodFrom.Value = "" Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please enter from date');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                If txtPeriodTo.Value = "" Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please enter to date');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                If Not _GenFun.ConvertToDate(txtPeriodFrom.Value.Trim, _ConvertedFromWithDT, "dd/MM/yyyy HH:mm") Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Invalid from date');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                If Not _GenFun.ConvertToDate(txtPeriodTo.Value.Trim, _ConvertedToWithDT, "dd/MM/yyyy HH:mm") Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Invalid to date');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                If _ConvertedFromWithDT > _ConvertedToWithDT Then
                    _GenFun.RunScript(Me, "ShowError('Warning','From date cannot be greater than to Date');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                ' The times of day, for the overlap check against daily slots.
                _ConvertedFrom = _ConvertedFromWithDT.ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                _ConvertedTo = _ConvertedToWithDT.ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
            End If
            ' IsDate accepts forms such as "9:30" or "21:05". The values are then cut down to
            ' hours and minutes, so any seconds are dropped.
            If cmbScheduleType.Value = "T" Then
                If txtDailyDisplayFrom.Value = "" Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please enter starting time');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                If txtDailyDisplayTo.Value = "" Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please enter ending time');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                If Not IsDate(txtDailyDisplayFrom.Value.Trim) Or Not IsDate(txtDailyDisplayTo.Value.Trim) Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Invalid time');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                ' This string converts implicitly to DateTime; the IsDate check above ensures it
                ' parses.
                Dim _DailyStartTime As DateTime = txtDailyDisplayFrom.Value.Trim
                _ConvertedFrom = _DailyStartTime.ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)

                Dim _DailyEndTime As DateTime = txtDailyDisplayTo.Value.Trim
                _ConvertedTo = _DailyEndTime.ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                ' Both values carry the same default date part, so only the times are compared.
                ' The start may not come after the end, so a slot cannot cross midnight: 22:00 to
                ' 06:00 is refused, while 06:00 to 22:00 and 08:00 to 08:00 are accepted.
                If _ConvertedFrom > _ConvertedTo Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Start time cannot be greater than end time');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
            End If
            ' AC needs no selection. SC needs at least one ticked clinic in the list. SD needs a
            ' real clinic in the dropdown, where index 0 is the placeholder, and at least one
            ' ticked device.
            If CmbDisplayedIn.Value = "SC" Then
                Dim ichk As Integer = 0
                For Each MultiListItem As ListItem In LSTMultiClinic.Items
                    If MultiListItem.Selected = True Then
                        ichk = ichk + 1
                    End If
                Next
                If ichk <= 0 Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please select atleast one clinic');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
            ElseIf CmbDisplayedIn.Value = "SD" Then
                If ddlClinic.SelectedIndex <= 0 Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please select a clinic');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
                Dim ichk1 As Integer = 0
                For Each MultiListItem1 As ListItem In CHKSpecificDisplay.Items
                    If MultiListItem1.Selected = True Then
                        ichk1 = ichk1 + 1
                    End If
                Next
                If ichk1 <= 0 Then
                    _GenFun.RunScript(Me, "ShowError('Warning','Please Select atleast one display device');", False)
                    _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                    divVisibility()
                    Exit Sub
                End If
            End If
            ' Only videos are checked for overlap, and only against stored rows that are not text
            ' messages.
            If cmbMsgType.Value = "VD" Then
                Dim _dt As New DataTable
                Dim _dtFilter As New DataTable

                ' The check runs only when one of the four schedule fields differs from its hidden
                ' copy. Edit fills these copies with the stored values, and add blanks them.
                ' Editing a video and keeping its schedule therefore skips the check, while a new
                ' entry opened by add has blank copies, so its required fields differ.
                If hdnperiodfrom.Value <> txtPeriodFrom.Value Or hdnperiodto.Value <> txtPeriodTo.Value Or hdnDailyDisplayFrom.Value <> txtDailyDisplayFrom.Value Or hdnDailyDisplayto.Value <> txtDailyDisplayTo.Value Then
                    ' Called with two blank arguments; the rows it returns are narrowed by the
                    ' filter below.
                    _dtFilter = _TVDisplaySystemBLL.LoadTVMessagesVideo("", "")
                    If _dtFilter.Rows.Count > 0 Then
                        ' Drops text rows and the message's own row. For a new message, Val("") is
                        ' 0, so the filter reads TSN_SLNO<>'0'; when editing serial 12 it reads
                        ' TSN_SLNO<>'12'. Select runs once to count and again to copy, and the
                        ' count guards CopyToDataTable, which throws on an empty row set.
                        If _dtFilter.Select("TSC_DISPLAYTYPE<>'TT' and TSN_SLNO<>'" & Val(hdnTsnSlNo.Value) & "'").Count > 0 Then
                            _dt = _dtFilter.Select("TSC_DISPLAYTYPE<>'TT' and TSN_SLNO<>'" & Val(hdnTsnSlNo.Value) & "'").CopyToDataTable
                        End If
                        ' _dt starts as an empty table, so this is 0 when the filter found
                        ' nothing.
                        If _dt.Rows.Count > 0 Then
                            ' Every candidate is tested whatever clinics or devices either message
                            ' targets; the AC, SD and SC branches apply the same test. A clash
                            ' needs the new slot to start inside an existing slot, start inclusive
                            ' and end exclusive, or to start before it and end after its start.
                            ' Against an existing 10:00 to 11:00, 10:30 to 10:45 and 09:30 to
                            ' 10:30 are refused, 11:00 to 11:30 and 09:00 to 10:00 are accepted.
                            ' Two periods compare full dates and times; where either is daily,
                            ' they compare by time of day.
                            For i = 0 To _dt.Rows.Count - 1
                                If _dt.Rows(i)("TSC_DISPLAYIN") = "AC" Then
                                    If _dt.Rows(i)("TSC_SCHTYPE") = "P" And cmbScheduleType.Value = "P" Then
                                        ' Period rows compare full date and time against the new
                                        ' period.
                                        If _ConvertedFromWithDT >= _dt.Rows(i)("TSD_STARTTIME") And _ConvertedFromWithDT < _dt.Rows(i)("TSD_ENDTIME") Or _ConvertedFromWithDT < _dt.Rows(i)("TSD_STARTTIME") And _ConvertedToWithDT > _dt.Rows(i)("TSD_STARTTIME") Then
                                            ' Leaves before anything is saved, so the entry panel
                                            ' keeps what the user typed.
                                            _GenFun.RunScript(Me, "ShowError('Warning','Time already allocated');", False)
                                            Exit Sub
                                        End If
                                    ElseIf _ConvertedFrom >= CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) And _ConvertedFrom < CDate(_dt.Rows(i)("TSD_ENDTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) Or _ConvertedFrom < CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) And _ConvertedTo > CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) Then
                                        _GenFun.RunScript(Me, "ShowError('Warning','Time already allocated');", True)
                                        Exit Sub
                                    End If
                                ElseIf _dt.Rows(i)("TSC_DISPLAYIN") = "SD" Then
                                    If _dt.Rows(i)("TSC_SCHTYPE") = "P" And cmbScheduleType.Value = "P" Then
                                        ' The same test as the AC branch, applied to rows shown on
                                        ' specific devices.
                                        If _ConvertedFromWithDT >= _dt.Rows(i)("TSD_STARTTIME") And _ConvertedFromWithDT < _dt.Rows(i)("TSD_ENDTIME") Or _ConvertedFromWithDT < _dt.Rows(i)("TSD_STARTTIME") And _ConvertedToWithDT > _dt.Rows(i)("TSD_STARTTIME") Then
                                            _GenFun.RunScript(Me, "ShowError('Warning','Time already allocated');", True)
                                            Exit Sub
                                        End If
                                    ElseIf _ConvertedFrom >= CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) And _ConvertedFrom < CDate(_dt.Rows(i)("TSD_ENDTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) Or _ConvertedFrom < CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) And _ConvertedTo > CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) Then
                                        _GenFun.RunScript(Me, "ShowError('Warning','Time already allocated');", True)
                                        Exit Sub
                                    End If
                                ElseIf _dt.Rows(i)("TSC_DISPLAYIN") = "SC" Then
                                    If _dt.Rows(i)("TSC_SCHTYPE") = "P" And cmbScheduleType.Value = "P" Then
                                        ' The same test again, for rows shown in specific clinics.
                                        If _ConvertedFromWithDT >= _dt.Rows(i)("TSD_STARTTIME") And _ConvertedFromWithDT < _dt.Rows(i)("TSD_ENDTIME") Or _ConvertedFromWithDT < _dt.Rows(i)("TSD_STARTTIME") And _ConvertedToWithDT > _dt.Rows(i)("TSD_STARTTIME") Then
                                            _GenFun.RunScript(Me, "ShowError('Warning','Time already allocated');", True)
                                            Exit Sub
                                        End If
                                    ElseIf _ConvertedFrom >= CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) And _ConvertedFrom < CDate(_dt.Rows(i)("TSD_ENDTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) Or _ConvertedFrom < CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) And _ConvertedTo > CDate(_dt.Rows(i)("TSD_STARTTIME")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture) Then
                                        _GenFun.RunScript(Me, "ShowError('Warning','Time already allocated');", True)
                                        Exit Sub
                                    End If
                                End If

                            Next
                        End If
                    End If
                End If
            End If
            ' The DTO is built only after every check has passed.
            With _TVMessagesDto
                ' Set only when editing; a new message leaves the serial number at the DTO's
                ' default.
                If hdnTsnSlNo.Value <> "" Then
                    .Tsn_SLNO = hdnTsnSlNo.Value
                End If
                .MhCode = Session("HoCode")
                .Tsc_MsgType = cmbMsgType.Value

                If .Tsc_MsgType = "TT" Then
                    ' Single quotes are removed before trimming, so " It's on " is saved as "Its
                    ' on".
                    .TscTextMessage = txtMsg.Value.Replace("'", "").Trim
                End If
                .SheduleType = cmbScheduleType.Value
                .DisplayedIn = CmbDisplayedIn.Value
                ' A daily schedule stores time-only values carrying the default date. A period
                ' stores full date-times. Any other schedule value leaves both at the DTO
                ' defaults.
                If cmbScheduleType.Value = "T" Then
                    .PeriodFrom = _ConvertedFrom
                    .PeriodTo = _ConvertedTo
                ElseIf cmbScheduleType.Value = "P" Then
                    .PeriodFrom = _ConvertedFromWithDT
                    .PeriodTo = _ConvertedToWithDT
                End If
                ' The active box maps to "Y" or "N"; the edit path reads TSC_STATUS back the same
                ' way.
                If chkMsgActive.Checked = True Then
                    .TscStatus = "Y"
                Else
                    .TscStatus = "N"
                End If
                ' A fresh DTO is made for every item, but only selected ones are added. For other
                ' targets the lists stay empty and are still assigned below.
                If CmbDisplayedIn.Value = "SC" Then
                    For Each MultiListItem As ListItem In LSTMultiClinic.Items
                        _TVMulticlinicsDto = New TVMulticlinicsDto()
                        If MultiListItem.Selected = True Then
                            _TVMulticlinicsDto.Clinics = MultiListItem.Value
                            _List.Add(_TVMulticlinicsDto)
                        End If
                    Next
                End If
                If CmbDisplayedIn.Value = "SD" Then
                    For Each MultiListItem As ListItem In CHKSpecificDisplay.Items
                        _TVSpecificDisplaysDto = New TVSpecificDisplaysDto()
                        If MultiListItem.Selected = True Then
                            _TVSpecificDisplaysDto.DisplayDevices = MultiListItem.Value
                            _listDisplay.Add(_TVSpecificDisplaysDto)
                        End If
                    Next

                End If
                .MultiClinics = _List
                .Displays = _listDisplay
                ' The user code comes from the session, and the date is the server's local time at
                ' the moment of saving.
                .UserCode = Session("UserCode")
                .Tsc_Date = DateTime.Now
                ' A file stores the path held in hifilepath, which Edit fills from the stored
                ' name. A link stores the text of the link box.
                If cmbMsgType.Value = "VD" Then
                    If cmbType.Value = "F" Then
                        .TSC_FILETYPE = "F"
                        If hifilepath.Value <> "" Then
                            .TSC_FILENAME = hifilepath.Value
                        Else
                            .TSC_FILENAME = ""
                        End If
                    ElseIf cmbType.Value = "L" Then
                        .TSC_FILETYPE = "L"
                        If txtLink.Value <> "" Then
                            .TSC_FILELINK = txtLink.Value
                        Else
                            .TSC_FILELINK = ""
                        End If
                    End If
                End If
            End With
            Dim _Rtrn As String = ""
            ' The returned text is converted to Boolean at the If. "True" or a nonzero number
            ' means success, and "False" or "0" means failure. Other text throws and is logged.
            _Rtrn = _TVDisplaySystemBLL.SaveTVMessages(_TVMessagesDto)
            If _Rtrn Then
                ' On success the form goes back to the same defaults as close and add, the entry
                ' panel hides and the list reloads.
                cmbMsgType.Value = "TT"
                txtMsg.Value = String.Empty
                chkMsgActive.Checked = False
                cmbScheduleType.Value = "T"
                CmbDisplayedIn.Value = "AC"
                txtDailyDisplayFrom.Value = ""
                txtDailyDisplayTo.Value = ""
                lblfilename.Value = ""
                txtLink.Value = ""
                hdnfilename.Value = ""
                txtPeriodFrom.Value = ""
                txtPeriodTo.Value = ""
                ddlClinic.ClearSelection()
                hdnTsnSlNo.Value = ""
                _GenFun.RunScript(Me, "ShowError('Info','Data saved successfully');", False)
                _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                divBackground.Visible = False
                divMsgsEntry.Visible = False
                FillMsgRepeater()
            Else
                ' On failure the panel stays open with the entered values, and divVisibility
                ' restores its sections.
                _GenFun.RunScript(Me, "ShowError('Error','Error on saving');", True)
                _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                divVisibility()
            End If
            ' Queued on both outcomes.
            _GenFun.RunScript(Me, "$('#btnAddMessage').focus();", True)
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the list first, then hides the panel and resets the form. Binding the device list to
    ''' an empty table means the devices of the last chosen clinic do not show when the panel next
    ''' opens.
    ''' </summary>
    Protected Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Try
            FillMsgRepeater()
            divBackground.Visible = False
            divMsgsEntry.Visible = False
            cmbMsgType.Value = "TT"
            txtMsg.Value = String.Empty
            chkMsgActive.Checked = False
            cmbScheduleType.Value = "T"
            CmbDisplayedIn.Value = "AC"
            txtDailyDisplayFrom.Value = ""
            txtDailyDisplayTo.Value = ""
            lblfilename.Value = ""
            hdnfilename.Value = ""
            txtLink.Value = ""
            txtPeriodFrom.Value = ""
            txtPeriodTo.Value = ""
            LSTMultiClinic.ClearSelection()
            CHKSpecificDisplay.ClearSelection()
            ddlClinic.ClearSelection()
            hdnTsnSlNo.Value = ""
            CHKSpecificDisplay.DataSource = New DataTable
            CHKSpecificDisplay.DataBind()
            _GenFun.RunScript(Me, "$('#btnAddMessage').focus();", True)
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' CommandArgument carries the message serial number for both Edit and Delete.
    ''' </summary>
    Protected Sub RptView_ItemCommand(ByVal source As Object, _
                      ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) _
                      Handles RptView.ItemCommand
        Dim DTFill As DataTable
        Dim fileArr As String() = Nothing


        Try
            Dim StoredFileName As Object
            If e.CommandName = "Edit" Then
                Dim Index As Integer
                divBackground.Visible = True
                divMsgsEntry.Visible = True
                Dim i As Integer
                ' The details come back with one row per chosen clinic or device. Single-valued
                ' fields are read from row 0, and the loops below tick an item for every row.
                DTFill = _TVDisplaySystemBLL.GetTVMessageDetails(e.CommandArgument.ToString())
                If Not IsNothing(DTFill) And DTFill.Rows.Count > 0 Then
                    ' Kept so that save sends it as the serial number and a clinic change can
                    ' re-tick this message's devices.
                    hdnTsnSlNo.Value = e.CommandArgument.ToString()
                    cmbMsgType.Value = IIf(Not IsDBNull(DTFill.Rows(0)("Type")), DTFill.Rows(0)("Type"), "")
                    cmbType.Value = IIf(Not IsDBNull(DTFill.Rows(0)("TSC_FILETYPE")), DTFill.Rows(0)("TSC_FILETYPE"), "")
                    ' For a file, the label gets the display name and hifilepath the full stored
                    ' name, which save sends back unchanged. For any other file type, only the
                    ' link box is filled.
                    If cmbType.Value = "F" Then
                        If Not IsDBNull(DTFill.Rows(0)("TSC_FILENAME")) Then
                            StoredFileName = DTFill.Rows(0)("TSC_FILENAME")
                            ' The display name is everything after the first underscore:
                            ' "123_my_clip.mp4" shows "my_clip.mp4"; a name without an underscore
                            ' shows whole.
                            fileArr = StoredFileName.ToString.Split(New Char() {"_"c}, 2)
                            lblfilename.Value = fileArr(fileArr.Length - 1)
                        End If
                        hifilepath.Value = IIf(Not IsDBNull(DTFill.Rows(0)("TSC_FILENAME")), DTFill.Rows(0)("TSC_FILENAME"), "")
                    Else
                        txtLink.Value = IIf(Not IsDBNull(DTFill.Rows(0)("TSC_FILELINK")), DTFill.Rows(0)("TSC_FILELINK"), "")
                    End If
                    txtMsg.Value = IIf(Not IsDBNull(DTFill.Rows(0)("MESSAGE")), DTFill.Rows(0)("MESSAGE"), "")
                    If DTFill.Rows(0)("TSC_STATUS") = "Y" Then
                        chkMsgActive.Checked = True
                    Else
                        chkMsgActive.Checked = False
                    End If
                    ' Each hidden copy gets the same text as its visible field, in the form btSave
                    ' parses. An untouched schedule therefore equals its copy, and the overlap
                    ' check is skipped.
                    cmbScheduleType.Value = IIf(Not IsDBNull(DTFill.Rows(0)("TSC_SCHTYPE")), DTFill.Rows(0)("TSC_SCHTYPE"), "")
                    If DTFill.Rows(0)("TSC_SCHTYPE") = "T" Then
                        _GenFun.RunScript(Me, "$('#DivPeriodWithTime').hide();", True)
                        _GenFun.RunScript(Me, "$('#DivTimeBased').show();", True)
                        If Not IsDBNull(DTFill.Rows(0)("starttime")) Then
                            txtDailyDisplayFrom.Value = CDate(DTFill.Rows(0)("starttime")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                            hdnDailyDisplayFrom.Value = CDate(DTFill.Rows(0)("starttime")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            txtDailyDisplayFrom.Value = ""
                            hdnDailyDisplayFrom.Value = ""
                        End If

                        If Not IsDBNull(DTFill.Rows(0)("endtime")) Then
                            txtDailyDisplayTo.Value = CDate(DTFill.Rows(0)("endtime")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                            hdnDailyDisplayto.Value = CDate(DTFill.Rows(0)("endtime")).ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            txtDailyDisplayTo.Value = ""
                            hdnDailyDisplayto.Value = ""
                        End If
                    ElseIf DTFill.Rows(0)("TSC_SCHTYPE") = "P" Then
                        _GenFun.RunScript(Me, "$('#DivPeriodWithTime').show();", True)
                        _GenFun.RunScript(Me, "$('#DivTimeBased').hide();", True)
                        If Not IsDBNull(DTFill.Rows(0)("starttime")) Then
                            ' The period is written as "dd/MM/yyyy HH:mm", the exact form
                            ' ConvertToDate expects in btSave.
                            txtPeriodFrom.Value = CDate(DTFill.Rows(0)("starttime")).ToString("dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                            hdnperiodfrom.Value = CDate(DTFill.Rows(0)("starttime")).ToString("dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            txtPeriodFrom.Value = ""
                            hdnperiodfrom.Value = ""
                        End If
                        If Not IsDBNull(DTFill.Rows(0)("endtime")) Then
                            txtPeriodTo.Value = CDate(DTFill.Rows(0)("endtime")).ToString("dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                            hdnperiodto.Value = CDate(DTFill.Rows(0)("endtime")).ToString("dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            txtPeriodTo.Value = ""
                            hdnperiodto.Value = ""
                        End If
                    End If

                    If DTFill.Rows(0)("TSC_DISPLAYIN") = "SC" Then
                        _GenFun.RunScript(Me, "$('#divSpecificClinic').show();", True)
                        _GenFun.RunScript(Me, "$('#divSpecificDisplays').hide();", True)
                        ' A clinic is ticked when any detail row carries its MH_CODE.
                        For i = 0 To DTFill.Rows.Count - 1
                            For Each MultiListItem As ListItem In LSTMultiClinic.Items
                                If MultiListItem.Value = DTFill.Rows(i)("MH_CODE") Then
                                    MultiListItem.Selected = True
                                End If
                            Next
                        Next
                    ElseIf DTFill.Rows(0)("TSC_DISPLAYIN") = "SD" Then
                        _GenFun.RunScript(Me, "$('#divSpecificClinic').hide();", True)
                        _GenFun.RunScript(Me, "$('#divSpecificDisplays').show();", True)
                        ' The clinic is set from row 0, and its devices are bound before the
                        ' ticking loop, since ticks apply only to items already in the list. A
                        ' clinic code missing from the dropdown makes SelectedValue throw. The
                        ' catch then logs it and the rest of the panel stays unfilled.
                        ddlClinic.SelectedValue = DTFill.Rows(0)("MH_CODE")
                        GetDisplayDevice(ddlClinic.SelectedValue)
                        For Index = 0 To DTFill.Rows.Count - 1
                            For Each MultiListItem As ListItem In CHKSpecificDisplay.Items
                                If MultiListItem.Value = DTFill.Rows(Index)("TDN_SLNO") Then
                                    MultiListItem.Selected = True
                                End If
                            Next
                        Next
                    ElseIf DTFill.Rows(0)("TSC_DISPLAYIN") = "AC" Then
                        _GenFun.RunScript(Me, "$('#divSpecificClinic').hide();", True)
                        _GenFun.RunScript(Me, "$('#divSpecificDisplays').hide();", True)
                    End If

                    ' The target dropdown is set after its panels are toggled.
                    CmbDisplayedIn.Value = DTFill.Rows(0)("TSC_DISPLAYIN")
                    ' Sizes the overlay to the height of CallingPageDiv in the parent window,
                    ' minus 20 pixels.
                    _GenFun.RunScript(Me, "$('#divBackground').css('height',  window.parent.$('#CallingPageDiv').height() - 20 + 'px');", True)
                End If
            End If
            ' Delete only records the serial number and group in hidden fields and asks for
            ' confirmation on the client. btndelete_ServerClick reads hdnSlno to perform the
            ' delete.
            If e.CommandName = "Delete" Then
                hdnSlno.Value = e.CommandArgument.ToString()
                hdnHoCode.Value = Session("HoCode")
                _GenFun.RunScript(Me, "confirmdelete();", True)

            End If
            'End Delete
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub btndelete_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.ServerClick
        Dim strresult As String = ""
        Try
            ' Deletes by the trimmed serial number, scoped to the session's group and user. The
            ' result goes through the same Boolean conversion as save.
            strresult = _TVDisplaySystemBLL.DeleteTVMessages(hdnSlno.Value.Trim, Session("HoCode"), Session("UserCode"))
            If strresult Then
                _GenFun.RunScript(Me, "ShowError('Info','Data deleted successfully');", False)
                _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                FillMsgRepeater()
                ' Blanked only after a successful delete; a failed one keeps the serial number in
                ' place.
                hdnSlno.Value = ""
            Else
                _GenFun.RunScript(Me, "ShowError('Error','Error on deletion');", True)
                _GenFun.RunScript(Me, "showhidetr();showhidetype();", True)
                divVisibility()
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same defaults as close and also clears hifilepath and the hidden schedule copies,
    ''' so that a new video's slot is checked for overlap.
    ''' </summary>
    Protected Sub btnAddMessage_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnAddMessage.Click
        Try
            divBackground.Visible = True
            divMsgsEntry.Visible = True
            cmbMsgType.Value = "TT"
            txtMsg.Value = String.Empty
            chkMsgActive.Checked = False
            cmbScheduleType.Value = "T"
            CmbDisplayedIn.Value = "AC"
            txtDailyDisplayFrom.Value = ""
            txtDailyDisplayTo.Value = ""
            txtPeriodFrom.Value = ""
            txtPeriodTo.Value = ""
            lblfilename.Value = ""
            txtLink.Value = ""
            hdnfilename.Value = ""
            hifilepath.Value = ""
            LSTMultiClinic.ClearSelection()
            CHKSpecificDisplay.ClearSelection()
            ddlClinic.ClearSelection()
            hdnTsnSlNo.Value = ""
            hdnperiodfrom.Value = ""
            hdnperiodto.Value = ""
            hdnDailyDisplayFrom.Value = ""
            hdnDailyDisplayto.Value = ""
            ' Hides the info box that FillMsgRepeater shows when the group has no messages.
            _GenFun.RunScript(Me, "$('#infodiv').hide();", True)
            ' No clinic is chosen yet, so the device list starts empty.
            CHKSpecificDisplay.DataSource = New DataTable
            CHKSpecificDisplay.DataBind()
            _GenFun.RunScript(Me, "$('#divBackground').css('height',  window.parent.$('#CallingPageDiv').height() - 20 + 'px');", True)
            _GenFun.RunScript(Me, "$('#txtMsg').focus();", True)
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 is the placeholder. A real clinic rebinds its devices and, when a message is being
    ''' edited, re-reads its details to tick the devices saved for it. Only devices of the newly
    ''' chosen clinic can match. The placeholder empties the list.
    ''' </summary>
    Protected Sub ddlClinic_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlClinic.SelectedIndexChanged
        Try
            If ddlClinic.SelectedIndex > 0 Then
                _GenFun.RunScript(Me, "$('#divDisplays').show();", True)
                GetDisplayDevice(ddlClinic.SelectedValue)
                If hdnTsnSlNo.Value <> "" Then
                    Dim _dt As DataTable = _TVDisplaySystemBLL.GetTVMessageDetails(hdnTsnSlNo.Value)
                    Dim iRow As Integer
                    For iRow = 0 To _dt.Rows.Count - 1
                        For Each MultiListItem As ListItem In CHKSpecificDisplay.Items
                            ' Rows without a device serial number are skipped before comparing.
                            If Not IsDBNull(_dt.Rows(iRow)("TDN_SLNO")) Then
                                If MultiListItem.Value = _dt.Rows(iRow)("TDN_SLNO") Then
                                    MultiListItem.Selected = True
                                End If
                            End If
                        Next
                    Next
                End If

            Else
                CHKSpecificDisplay.DataSource = New DataTable
                CHKSpecificDisplay.DataBind()
            End If
            divVisibility()
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds the clinic's devices with TDC_SHORTCODE as text and TDN_SLNO as value. The SD save
    ''' sends this value, and Edit matches it against TDN_SLNO.
    ''' </summary>
    Sub GetDisplayDevice(ByVal MhCode As String)
        Try
            Dim _Dt As New DataTable
            _Dt = _TVDisplaySystemBLL.GetDisplayDevice(MhCode)
            ' An empty result empties the list, so devices of another clinic cannot stay.
            If _Dt.Rows.Count > 0 Then
                CHKSpecificDisplay.DataSource = _Dt
                CHKSpecificDisplay.DataTextField = "TDC_SHORTCODE"
                CHKSpecificDisplay.DataValueField = "TDN_SLNO"
                CHKSpecificDisplay.DataBind()
            Else
                CHKSpecificDisplay.DataSource = New DataTable
                CHKSpecificDisplay.DataBind()
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' DBNull gives "". The length test uses the trimmed text, but the cut takes the untrimmed text
    ''' from its start. With Len 4, "  abcdef" has a trimmed length of 6 and returns "  ab", while
    ''' "abc  " has a trimmed length of 3 and comes back whole.
    ''' </summary>
    Protected Function TrimString(ByVal obj As Object, ByVal Len As Integer) As String
        If IsDBNull(obj) Then
            Return ""
        Else
            If obj.ToString.Trim.Length > Len Then
                Return obj.ToString.Substring(0, Len)
            Else
                Return obj.ToString
            End If
        End If
    End Function
    ''' <summary>
    ''' Queues the show and hide scripts that match the server-side schedule and target values. An
    ''' unrecognised value leaves those sections as they are. It has no Try of its own, so its
    ''' callers' handlers catch any error. Focus moves to the Save button.
    ''' </summary>
    Protected Sub divVisibility()
        If cmbScheduleType.Value = "T" Then
            _GenFun.RunScript(Me, "$('#DivPeriodWithTime').hide();", True)
            _GenFun.RunScript(Me, "$('#DivTimeBased').show();", True)
        ElseIf cmbScheduleType.Value = "P" Then
            _GenFun.RunScript(Me, "$('#DivPeriodWithTime').show();", True)
            _GenFun.RunScript(Me, "$('#DivTimeBased').hide();", True)
        End If
        If CmbDisplayedIn.Value = "SC" Then
            _GenFun.RunScript(Me, "$('#divSpecificClinic').show();", True)
            _GenFun.RunScript(Me, "$('#divSpecificDisplays').hide();", True)
        ElseIf CmbDisplayedIn.Value = "SD" Then
            _GenFun.RunScript(Me, "$('#divSpecificClinic').hide();", True)
            _GenFun.RunScript(Me, "$('#divSpecificDisplays').show();", True)
        ElseIf CmbDisplayedIn.Value = "AC" Then
            _GenFun.RunScript(Me, "$('#divSpecificClinic').hide();", True)
            _GenFun.RunScript(Me, "$('#divSpecificDisplays').hide();", True)
        End If
        _GenFun.RunScript(Me, "$('#btnSave').focus();", True)
    End Sub
    ''' <summary>
    ''' Re-applies the panels, then clears only the selections of the targets not chosen. SC keeps
    ''' the clinic list but clears the dropdown and empties the devices. SD clears only the clinic
    ''' list. AC clears all three. Any other value clears nothing.
    ''' </summary>
    Protected Sub BTNClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNClear.Click
        Try
            If cmbScheduleType.Value = "T" Then
                _GenFun.RunScript(Me, "$('#DivPeriodWithTime').hide();", True)
                _GenFun.RunScript(Me, "$('#DivTimeBased').show();", True)
            ElseIf cmbScheduleType.Value = "P" Then
                _GenFun.RunScript(Me, "$('#DivPeriodWithTime').show();", True)
                _GenFun.RunScript(Me, "$('#DivTimeBased').hide();", True)
            End If
            If CmbDisplayedIn.Value = "SC" Then
                _GenFun.RunScript(Me, "$('#divSpecificClinic').show();", True)
                _GenFun.RunScript(Me, "$('#divSpecificDisplays').hide();", True)
                CHKSpecificDisplay.ClearSelection()
                ddlClinic.ClearSelection()
                CHKSpecificDisplay.DataSource = New DataTable
                CHKSpecificDisplay.DataBind()
            ElseIf CmbDisplayedIn.Value = "SD" Then
                _GenFun.RunScript(Me, "$('#divSpecificClinic').hide();", True)
                _GenFun.RunScript(Me, "$('#divSpecificDisplays').show();", True)
                LSTMultiClinic.ClearSelection()
            ElseIf CmbDisplayedIn.Value = "AC" Then
                _GenFun.RunScript(Me, "$('#divSpecificClinic').hide();", True)
                _GenFun.RunScript(Me, "$('#divSpecificDisplays').hide();", True)
                LSTMultiClinic.ClearSelection()
                CHKSpecificDisplay.ClearSelection()
                ddlClinic.ClearSelection()
                CHKSpecificDisplay.DataSource = New DataTable
                CHKSpecificDisplay.DataBind()
            End If

            _GenFun.RunScript(Me, "$('#divBackground').css('height',  window.parent.$('#CallingPageDiv').height() - 20 + 'px');", True)
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub btnUplFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUplFile.Click
        Try
            ' Hides the entry panel on the client and calls uplFile(); divVisibility then queues
            ' the matching section toggles.
            _GenFun.RunScript(Me, "$('#divMsgsEntry').hide();uplFile();", False)
            divVisibility()
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' The page's static markup text, read by the compiled page class in pieces. Mono's
    ''' TemplateControl leaves these three members unimplemented, so the page's calls land here.
    ''' </summary>
    Private _StringResource As String
    ''' <summary>
    ''' Reads the whole embedded resource "TVMessages.aspx.txt" in one go. ASCII decoding turns any
    ''' byte above 127 into '?'. A missing resource yields no stream, and the StreamReader
    ''' constructor throws.
    ''' </summary>
    Protected Shadows Function ReadStringResource() As Object
        Using _Reader As New System.IO.StreamReader(GetType(TV_TVMessages).Assembly.GetManifestResourceStream("TVMessages.aspx.txt"), System.Text.Encoding.ASCII)
            Return _Reader.ReadToEnd()
        End Using
    End Function
    ''' <summary>
    ''' Keeps only the pointer object; maxResourceOffset is ignored. This must run before
    ''' CreateResourceBasedLiteralControl, which otherwise finds _StringResource empty and throws.
    ''' </summary>
    Protected Shadows Sub SetStringResourcePointer(ByVal stringResourcePointer As Object, ByVal maxResourceOffset As Integer)
        _StringResource = stringResourcePointer
    End Sub
    ''' <summary>
    ''' Cuts size characters starting at offset from the stored text; fAsciiOnly is ignored. An
    ''' offset plus size past the end of the text throws ArgumentOutOfRangeException.
    ''' </summary>
    Protected Shadows Function CreateResourceBasedLiteralControl(ByVal offset As Integer, ByVal size As Integer, ByVal fAsciiOnly As Boolean) As LiteralControl
        Return New LiteralControl(_StringResource.Substring(offset, size))
    End Function
End Class
