''' <summary>
''' The rules that saving and editing rest on, through the page as the host serves it.
''' </summary>
Public Class PageRuleTests
    ''' <summary>
    ''' Every test signs in with a new HoCode, so messages saved in one test don't show in another's
    ''' list.
    ''' </summary>
    Private ReadOnly _Browser As Browser = Browser.SignIn("U1", NewHoCode())

    ''' <summary>
    ''' Each case changes the default daily text message just enough to break one rule, and the page
    ''' must answer with a Warning naming it.
    ''' </summary>
    <Theory>
    <InlineData("Please enter message", "txtMsg", "")>
    <InlineData("Please upload a file", "cmbMsgType", "VD", "cmbType", "F")>
    <InlineData("Please enter a link", "cmbMsgType", "VD", "cmbType", "L")>
    <InlineData("Please enter from date", "cmbScheduleType", "P")>
    <InlineData("Please enter to date", "cmbScheduleType", "P", "txtPeriodFrom", "01/01/2030 10:00")>
    <InlineData("Invalid from date", "cmbScheduleType", "P", "txtPeriodFrom", "2030-01-01 10:00", "txtPeriodTo", "01/01/2030 10:00")>
    <InlineData("Invalid to date", "cmbScheduleType", "P", "txtPeriodFrom", "01/01/2030 10:00", "txtPeriodTo", "01/13/2030 10:00")>
    <InlineData("From date cannot be greater than to Date", "cmbScheduleType", "P", "txtPeriodFrom", "02/01/2030 10:00", "txtPeriodTo", "01/01/2030 10:00")>
    <InlineData("Please enter starting time", "txtDailyDisplayFrom", "")>
    <InlineData("Please enter ending time", "txtDailyDisplayTo", "")>
    <InlineData("Start time cannot be greater than end time", "txtDailyDisplayFrom", "18:00")>
    <InlineData("Please select atleast one clinic", "CmbDisplayedIn", "SC")>
    <InlineData("Please select a clinic", "CmbDisplayedIn", "SD")>
    <InlineData("Please Select atleast one display device", "CmbDisplayedIn", "SD", "ddlClinic", "C1")>
    Public Sub SaveRefusesWhatIsMissingOrOutOfOrder(ByVal Message As String, ByVal ParamArray Values() As String)
        _Browser.Post("btnAddMessage")
        ' Dates must be day first as dd/MM/yyyy HH:mm: 2030-01-01 10:00 fails the format and
        ' 01/13/2030 has month 13.
        _Browser.Save(Values)
        Assert.Contains("ShowError('Warning','" & Message & "')", _Browser.Html)
    End Sub

    ''' <summary>
    ''' Equal bounds are accepted, both for the daily times, 10:00 to 10:00, and for a period
    ''' starting and ending at the same minute.
    ''' </summary>
    <Theory>
    <InlineData("txtDailyDisplayFrom", "10:00")>
    <InlineData("cmbScheduleType", "P", "txtPeriodFrom", "01/01/2030 10:00", "txtPeriodTo", "01/01/2030 10:00")>
    Public Sub SaveAcceptsAFromEqualToTheTo(ByVal ParamArray Values() As String)
        _Browser.Post("btnAddMessage")
        _Browser.Save(Values)
        Assert.True(_Browser.Saved())
    End Sub

    ''' <summary>
    ''' A video link shown on 1 January 2033 between the given times, written day first.
    ''' </summary>
    Private Function Video(ByVal From As String, ByVal [To] As String) As String()
        Return {"cmbMsgType", "VD", "cmbType", "L", "txtLink", "https://media.example/a.mp4", "cmbScheduleType", "P",
                "txtPeriodFrom", "01/01/2033 " & From, "txtPeriodTo", "01/01/2033 " & [To]}
    End Function

    <Fact>
    Public Sub AVideosSlotMayNotOverlapAnotherVideosSlot()
        ' Slots are saved in turn: 10:00 to 11:00 first, then 10:30 to 10:45 inside it is refused,
        ' 11:00 to 11:30 touching its end is taken, 09:00 to 10:30 overlapping it is refused, and
        ' 09:00 to 10:00 touching its start is taken.
        For Each _Slot In {({"10:00", "11:00"}, True), ({"10:30", "10:45"}, False), ({"11:00", "11:30"}, True), ({"09:00", "10:30"}, False), ({"09:00", "10:00"}, True)}
            _Browser.Post("btnAddMessage")
            _Browser.Save(Video(_Slot.Item1(0), _Slot.Item1(1)))
            Assert.Equal(_Slot.Item2, _Browser.Saved())
            ' A refusal must say Time already allocated, and an acceptance must not.
            Assert.Equal(Not _Slot.Item2, _Browser.Html.Contains("ShowError('Warning','Time already allocated')"))
        Next
        ' An edit that keeps the schedule isn't checked against the slots.
        _Browser.Post(_Browser.Named("$btnedit"))
        ' Only the link changes, so the edited message's own slot doesn't count as a clash.
        _Browser.Post("btSave", "txtLink", "https://media.example/b.mp4")
        Assert.True(_Browser.Saved())
    End Sub

    <Fact>
    Public Sub NewAfterAnEditStillChecksAVideosSlot()
        ' A daily video link from 03:00 to 04:00, saved twice with the same times.
        Dim _Daily = {"cmbMsgType", "VD", "cmbType", "L", "txtLink", "https://media.example/c.mp4", "txtDailyDisplayFrom", "03:00", "txtDailyDisplayTo", "04:00"}
        _Browser.Post("btnAddMessage")
        _Browser.Save(_Daily)
        Assert.True(_Browser.Saved())
        _Browser.Post(_Browser.Named("$btnedit"))
        ' Closing after the edit must forget the serial, so the second save is a new message and
        ' meets the first one's slot.
        _Browser.Post("btnClose")
        _Browser.Post("btnAddMessage")
        _Browser.Save(_Daily)
        Assert.Contains("ShowError('Warning','Time already allocated')", _Browser.Html)
    End Sub

    ''' <summary>
    ''' The stored name is shown from after its first underscore: 123_my_clip.mp4 shows my_clip.mp4,
    ''' while clip.mp4, having none, shows whole.
    ''' </summary>
    <Theory>
    <InlineData("123_my_clip.mp4", "my_clip.mp4", "2034")>
    <InlineData("clip.mp4", "clip.mp4", "2035")>
    Public Sub EditShowsTheStoredFileNameAfterItsFirstUnderscore(ByVal Stored As String, ByVal Shown As String, ByVal Year As String)
        _Browser.Post("btnAddMessage")
        _Browser.Post("ddlClinic", "CmbDisplayedIn", "SD", "ddlClinic", "C1")
        _Browser.Save("cmbMsgType", "VD", "cmbType", "F", "hifilepath", Stored, "cmbScheduleType", "P", "txtPeriodFrom", "01/01/" & Year & " 10:00",
                      "txtPeriodTo", "01/01/" & Year & " 11:00", "CmbDisplayedIn", "SD", "ddlClinic", "C1", _Browser.Box("CHKSpecificDisplay", "2"), "2")
        _Browser.Post(_Browser.Named("$btnedit"))
        Dim _Form = _Browser.Fields()
        ' Edit must also reload the period start in the day-first format, the chosen clinic and
        ' the ticked device box.
        Assert.Equal({Shown, "01/01/" & Year & " 10:00", "C1", "2"}, {_Form("lblfilename"), _Form("txtPeriodFrom"), _Form("ddlClinic"), _Form(_Browser.Box("CHKSpecificDisplay", "2"))})
    End Sub
End Class
