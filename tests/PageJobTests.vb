Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' One test a job, through the compiled page as the host serves it.
''' </summary>
Public Class PageJobTests
    Private ReadOnly _HoCode As String = NewHoCode()
    ''' <summary>
    ''' Signs in through /Login.aspx with the query string, so the session cookie already carries U1
    ''' and this HoCode when each test begins.
    ''' </summary>
    Private ReadOnly _Browser As Browser = Browser.SignIn("U1", _HoCode)

    Private Function Messages() As DataTable
        Return Query("SELECT * FROM TV_MESSAGES WHERE TSC_HOCODE = @p0", _HoCode)
    End Function

    ''' <summary>
    ''' Targets of every message of this HoCode, sorted by the column; a NULL MH_CODE or TDN_SLNO
    ''' comes back as an empty string.
    ''' </summary>
    Private Function Targets(ByVal Column As String) As String()
        Return Query("SELECT " & Column & " FROM TV_MESSAGE_TARGETS WHERE TSN_SLNO IN (SELECT TSN_SLNO FROM TV_MESSAGES WHERE TSC_HOCODE = @p0) ORDER BY 1", _HoCode) _
            .Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub TheListNeedsASignIn()
        Dim _Guest As New Browser
        ' A guest with no session user is sent to /Login.aspx, and Url records where the redirect
        ' ended.
        _Guest.Open("/TV/TVMessages.aspx")
        Assert.Equal("/Login.aspx", _Guest.Url)
        ' Posting the two form fields signs in, and the sign-in redirects back to the list.
        _Guest.Open("/Login.aspx", "UserCode=U1&HoCode=" & _HoCode)
        Assert.Equal("/TV/TVMessages.aspx", _Guest.Url)
        Assert.Contains("$('#infodiv').show();", _Guest.Html)
    End Sub

    <Fact>
    Public Sub NewOpensAnEmptyPanel()
        ' The entry panel isn't rendered at all until btnAddMessage is posted.
        Assert.DoesNotContain("id=""divMsgsEntry""", _Browser.Html)
        _Browser.Post("btnAddMessage")
        Assert.Contains("id=""divMsgsEntry""", _Browser.Html)
        ' A new message defaults to text, daily schedule, all clinics and an empty message.
        Assert.Equal({"TT", "T", "AC", ""}, {_Browser.Fields()("cmbMsgType"), _Browser.Fields()("cmbScheduleType"), _Browser.Fields()("CmbDisplayedIn"), _Browser.Fields()("txtMsg")})
    End Sub

    <Fact>
    Public Sub ATextMessageIsSavedAndListedForItsHoCodeAlone()
        _Browser.Post("btnAddMessage")
        ' Save posts the default daily text message, 09:00 to 10:00, with this text in place of
        ' its own.
        _Browser.Save("txtMsg", "Clinic closes early")
        Assert.True(_Browser.Saved())
        Assert.Contains("Clinic closes early", _Browser.Html)
        Dim _Row = Messages().Rows(0)
        ' TSD_STARTTIME keeps the daily start, so only its time of day is compared.
        Assert.Equal({"U1", "TT", "T", "AC", "Y", "09:00"}, {_Row("TSC_USERCODE"), _Row("TSC_DISPLAYTYPE"), _Row("TSC_SCHTYPE"), _Row("TSC_DISPLAYIN"),
                     _Row("TSC_STATUS"), CDate(_Row("TSD_STARTTIME")).ToString("HH:mm")})
        ' The list of another HoCode must not show this message.
        Assert.DoesNotContain("Clinic closes early", Browser.SignIn("U1", NewHoCode()).Html)
    End Sub

    <Fact>
    Public Sub AVideoLinkIsSavedForAPeriodInChosenClinics()
        _Browser.Post("btnAddMessage")
        ' Period dates are day first: 02/01/2031 11:00 is stored as 2 January, as the expected end
        ' time shows.
        _Browser.Save("cmbMsgType", "VD", "cmbType", "L", "txtLink", "https://media.example/flu.mp4", "cmbScheduleType", "P",
                      "txtPeriodFrom", "01/01/2031 10:00", "txtPeriodTo", "02/01/2031 11:00", "CmbDisplayedIn", "SC",
                      _Browser.Box("LSTMultiClinic", "C1"), "C1", _Browser.Box("LSTMultiClinic", "C2"), "C2")
        Assert.True(_Browser.Saved())
        Dim _Row = Messages().Rows(0)
        Assert.Equal({"https://media.example/flu.mp4", "P", #1/2/2031 11:00:00 AM#}, {_Row("TSC_FILELINK"), _Row("TSC_SCHTYPE"), _Row("TSD_ENDTIME")})
        ' Each ticked box of LSTMultiClinic becomes one target row.
        Assert.Equal({"C1", "C2"}, Targets("MH_CODE"))
    End Sub

    <Fact>
    Public Sub AnUploadedVideoFileIsSavedForChosenDisplays()
        Dim _Upload As New WebClient
        Dim _Url = BaseUrl & "/TV/VideoUpload.ashx"
        ' An empty POST gets the upload form back with the choose-a-file notice.
        Assert.Contains("Please choose a file", Encoding.UTF8.GetString(_Upload.UploadValues(_Url, New Specialized.NameValueCollection)))
        Dim _Clip = IO.Path.Combine(IO.Path.GetTempPath(), "clip.mp4")
        ' A few megabytes, more than nginx keeps in memory, so that the body goes through its temp folder.
        Dim _Video As New String("v"c, 3 * 1024 * 1024)
        IO.File.WriteAllText(_Clip, _Video)
        Dim _Answer = Encoding.UTF8.GetString(_Upload.UploadFile(_Url, _Clip))
        ' The handler stores the file as ticks, underscore, original name, and reports that name
        ' in the storedname span.
        Dim _Stored = Regex.Match(_Answer, "id=""storedname"">([^<]*)<").Groups(1).Value
        Assert.Matches("^\d+_clip\.mp4$", _Stored)
        Assert.Contains("getElementById('lblfilename').value = 'clip.mp4'", _Answer)
        ' The file kept under WebRoot's Videos folder must hold exactly the bytes sent.
        Assert.Equal(_Video, IO.File.ReadAllText(IO.Path.Combine(WebRoot, "Videos", _Stored)))
        _Browser.Post("btnAddMessage")
        ' Choosing clinic C1 posts back so its devices are listed; box 2 of CHKSpecificDisplay
        ' exists only after that.
        _Browser.Post("ddlClinic", "CmbDisplayedIn", "SD", "ddlClinic", "C1")
        ' hifilepath carries the stored name as the upload answer's script would set it.
        _Browser.Save("cmbMsgType", "VD", "cmbType", "F", "hifilepath", _Stored, "cmbScheduleType", "P", "txtPeriodFrom", "01/01/2032 10:00",
                      "txtPeriodTo", "01/01/2032 11:00", "CmbDisplayedIn", "SD", "ddlClinic", "C1", _Browser.Box("CHKSpecificDisplay", "2"), "2")
        Assert.True(_Browser.Saved())
        Assert.Contains(_Stored, _Browser.Html)
        Assert.Equal(_Stored, Messages().Rows(0)("TSC_FILENAME"))
        Assert.Equal({"2"}, Targets("TDN_SLNO"))
    End Sub

    <Fact>
    Public Sub EditLoadsTheMessageBackAndSavesItAgain()
        _Browser.Post("btnAddMessage")
        _Browser.Save("txtMsg", "Flu shots", "CmbDisplayedIn", "SC", _Browser.Box("LSTMultiClinic", "C1"), "C1", _Browser.Box("LSTMultiClinic", "C3"), "C3")
        ' Named picks the first btnedit of the list, which here holds only this HoCode's one
        ' message.
        _Browser.Post(_Browser.Named("$btnedit"))
        Dim _Form = _Browser.Fields()
        ' Editing reloads the text, the active box, the daily times and the SC mode from the saved
        ' row.
        Assert.Equal({"Flu shots", "on", "09:00", "10:00", "SC"}, {_Form("txtMsg"), _Form("chkMsgActive"), _Form("txtDailyDisplayFrom"), _Form("txtDailyDisplayTo"), _Form("CmbDisplayedIn")})
        Assert.Equal({"C1", "C3"}, _Form.Where(Function(f) f.Key.StartsWith("LSTMultiClinic$")).Select(Function(f) f.Value).OrderBy(Function(v) v))
        ' Every other reloaded field is posted unchanged, so the same message is replaced rather
        ' than a second one added.
        _Browser.Post("btSave", "txtMsg", "Flu shots today")
        Assert.True(_Browser.Saved())
        Assert.Equal("Flu shots today", Messages().Rows.Cast(Of DataRow).Single()("TSC_MESSAGE"))
        Assert.Equal({"C1", "C3"}, Targets("MH_CODE"))
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesTheMessage()
        _Browser.Post("btnAddMessage")
        _Browser.Save()
        ' The first click only asks: the page answers with confirmdelete() and the row stays.
        _Browser.Post(_Browser.Named("$btnDelete"))
        Assert.Contains("confirmdelete();", _Browser.Html)
        Assert.Equal(1, Messages().Rows.Count)
        ' The confirmed delete is posted as btndelete, which removes the row.
        _Browser.Post("btndelete")
        Assert.Contains("ShowError('Info','Data deleted successfully')", _Browser.Html)
        Assert.Equal(0, Messages().Rows.Count)
    End Sub

    <Fact>
    Public Sub ChoosingAClinicListsItsDevices()
        _Browser.Post("btnAddMessage")
        _Browser.Post("ddlClinic", "CmbDisplayedIn", "SD", "ddlClinic", "C1")
        ' Only C1's devices may be listed; S-TV1 must not appear.
        Assert.Contains(">N-TV1<", _Browser.Html)
        Assert.Contains(">N-TV2<", _Browser.Html)
        Assert.DoesNotContain(">S-TV1<", _Browser.Html)
    End Sub

    <Fact>
    Public Sub CloseShutsThePanelAndForgetsTheEditedMessage()
        _Browser.Post("btnAddMessage")
        _Browser.Save()
        _Browser.Post(_Browser.Named("$btnedit"))
        ' hdnTsnSlNo holds the edited message's serial; Close must empty it so a later save adds a
        ' new message instead of replacing.
        Assert.NotEqual("", _Browser.Fields()("hdnTsnSlNo"))
        _Browser.Post("btnClose")
        Assert.DoesNotContain("id=""divMsgsEntry""", _Browser.Html)
        Assert.Equal("", _Browser.Fields()("hdnTsnSlNo"))
    End Sub

    <Fact>
    Public Sub ClearDropsTheSelectionsOfTheModesNotChosen()
        _Browser.Post("btnAddMessage")
        ' With AC chosen, Clear must drop the box ticked in the clinic list and hide that list.
        _Browser.Post("BTNClear", "CmbDisplayedIn", "AC", _Browser.Box("LSTMultiClinic", "C1"), "C1")
        Assert.DoesNotContain(_Browser.Box("LSTMultiClinic", "C1"), _Browser.Fields().Keys)
        Assert.Contains("$('#divSpecificClinic').hide();", _Browser.Html)
    End Sub
End Class
