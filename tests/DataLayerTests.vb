Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain

''' <summary>
''' TVDisplaySystemBLL's rules that the page's own tests don't reach.
''' </summary>
Public Class DataLayerTests
    ''' <summary>
    ''' A fresh HoCode for each test instance, so LastSlNo and the row counts see only this test's
    ''' messages.
    ''' </summary>
    Private ReadOnly _HoCode As String = NewHoCode()
    Private ReadOnly _BLL As New TVDisplaySystemBLL

    ''' <summary>
    ''' The same Targets fill both MultiClinics and Displays, so DisplayedIn alone decides which of
    ''' them SaveTVMessages stores.
    ''' </summary>
    Private Function Message(ByVal DisplayedIn As String, ByVal ParamArray Targets() As String) As TVMessagesDto
        Return New TVMessagesDto With {.MhCode = _HoCode, .Tsc_MsgType = "TT", .TscTextMessage = "Hello", .SheduleType = "T", .DisplayedIn = DisplayedIn,
            .PeriodFrom = #9:00:00 AM#, .PeriodTo = #10:00:00 AM#, .TscStatus = "Y", .UserCode = "U1", .Tsc_Date = Now,
            .MultiClinics = Targets.Select(Function(t) New TVMulticlinicsDto With {.Clinics = t}).ToList(),
            .Displays = Targets.Select(Function(t) New TVSpecificDisplaysDto With {.DisplayDevices = t}).ToList()}
    End Function

    ''' <summary>
    ''' The highest serial of this HoCode, taken as the message saved last.
    ''' </summary>
    Private Function LastSlNo() As String
        Return Query("SELECT MAX(TSN_SLNO) FROM TV_MESSAGES WHERE TSC_HOCODE = @p0", _HoCode).Rows(0)(0).ToString()
    End Function

    Private Function Details(ByVal Column As String) As String()
        Return _BLL.GetTVMessageDetails(LastSlNo()).Rows.Cast(Of DataRow).Select(Function(r) r(Column).ToString()).OrderBy(Function(v) v).ToArray()
    End Function

    <Fact>
    Public Sub DetailsHaveOneRowForAllClinicsAndOneForEachClinicOrDevice()
        Assert.True(_BLL.SaveTVMessages(Message("AC", "C1")))
        ' AC saves no target, so the left join gives one row whose NULL MH_CODE ToString turns
        ' into an empty string.
        Assert.Equal({""}, Details("MH_CODE"))
        _BLL.SaveTVMessages(Message("SC", "C1", "C2"))
        Assert.Equal({"C1", "C2"}, Details("MH_CODE"))
        _BLL.SaveTVMessages(Message("SD", "1", "3"))
        Assert.Equal({"1", "3"}, Details("TDN_SLNO"))
        ' MH_CODE for devices 1 and 3 comes from the devices' own clinics through COALESCE, here
        ' C1 and C2.
        Assert.Equal({"C1", "C2"}, Details("MH_CODE"))
    End Sub

    <Fact>
    Public Sub AnUpdateReplacesTheTargets()
        _BLL.SaveTVMessages(Message("SC", "C1", "C2"))
        Dim _Update = Message("SC", "C3")
        ' With the serial given, INSERT OR REPLACE overwrites the row, and the old targets C1 and
        ' C2 are deleted before C3 goes in.
        _Update.Tsn_SLNO = LastSlNo()
        Assert.True(_BLL.SaveTVMessages(_Update))
        Assert.Equal({"C3"}, Details("MH_CODE"))
        Assert.Equal(1, Query("SELECT * FROM TV_MESSAGES WHERE TSC_HOCODE = @p0", _HoCode).Rows.Count)
    End Sub

    <Fact>
    Public Sub ADeleteForAnotherHoCodeIsRefused()
        _BLL.SaveTVMessages(Message("SC", "C1"))
        Dim _SlNo = LastSlNo()
        ' The HoCode must match as well; the refused delete leaves the message and its one target
        ' in place.
        Assert.False(_BLL.DeleteTVMessages(_SlNo, NewHoCode(), "U1"))
        Assert.Equal(1, _BLL.GetTVMessageDetails(_SlNo).Rows.Count)
        Assert.True(_BLL.DeleteTVMessages(_SlNo, _HoCode, "U1"))
        Assert.Equal(0, Query("SELECT * FROM TV_MESSAGE_TARGETS WHERE TSN_SLNO = @p0", _SlNo).Rows.Count)
    End Sub

    <Fact>
    Public Sub ASaveTheDatabaseRefusesGivesFalse()
        Dim _NoHoCode = Message("AC")
        ' The test expects the database to refuse a message without HoCode, which SaveTVMessages
        ' catches, logs and turns into False.
        _NoHoCode.MhCode = Nothing
        Assert.False(_BLL.SaveTVMessages(_NoHoCode))
    End Sub
End Class
