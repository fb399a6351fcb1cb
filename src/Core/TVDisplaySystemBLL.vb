Imports System.Data
Imports System.Reflection
Imports Cylaza.Sysatro.CAS.Domain
Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' The TV messages, their target clinics and devices, and the clinics' display devices.
    ''' </summary>
    Public Class TVDisplaySystemBLL
        ''' <summary>
        ''' The messages of one HoCode for the list: Message is the text, or the video's file name
        ''' or link.
        ''' </summary>
        Public Function GetTVMessages(ByVal HoCode As String) As DataTable
            Return FillTable("SELECT TSN_SLNO, TSD_EDDATE, CASE WHEN TSC_DISPLAYTYPE = 'TT' THEN TSC_MESSAGE WHEN TSC_FILETYPE = 'F' THEN TSC_FILENAME ELSE TSC_FILELINK END AS Message, " &
                             "CASE WHEN TSC_DISPLAYTYPE = 'TT' THEN 'Text' WHEN TSC_FILETYPE = 'F' THEN 'Video File' ELSE 'Video Link' END AS DisplayType, TSC_STATUS " &
                             "FROM TV_MESSAGES WHERE TSC_HOCODE = @HoCode ORDER BY TSN_SLNO", "@HoCode", HoCode)
        End Function

        Public Function GetMultiClinic() As DataTable
            Return FillTable("SELECT MH_CODE, MHC_DESC FROM CLINIC_MASTER ORDER BY MHC_DESC")
        End Function

        ''' <summary>
        ''' The clinics that have display devices.
        ''' </summary>
        Public Function GetClinic() As DataTable
            Return FillTable("SELECT MH_CODE, MHC_DESC FROM CLINIC_MASTER WHERE MH_CODE IN (SELECT MH_CODE FROM TV_DISPLAY_DEVICE) ORDER BY MHC_DESC")
        End Function

        Public Function GetDisplayDevice(ByVal MhCode As String) As DataTable
            Return FillTable("SELECT TDN_SLNO, TDC_SHORTCODE FROM TV_DISPLAY_DEVICE WHERE MH_CODE = @MhCode ORDER BY TDC_SHORTCODE", "@MhCode", MhCode)
        End Function

        ''' <summary>
        ''' One row per targeted clinic (SC) or device (SD), one row for all clinics (AC). For a
        ''' device, MH_CODE is the device's clinic.
        ''' </summary>
        Public Function GetTVMessageDetails(ByVal SlNo As String) As DataTable
            Return FillTable("SELECT M.TSC_DISPLAYTYPE AS Type, M.TSC_FILETYPE, M.TSC_FILENAME, M.TSC_FILELINK, M.TSC_MESSAGE AS MESSAGE, M.TSC_STATUS, M.TSC_SCHTYPE, " &
                             "M.TSD_STARTTIME AS starttime, M.TSD_ENDTIME AS endtime, M.TSC_DISPLAYIN, COALESCE(D.MH_CODE, T.MH_CODE) AS MH_CODE, T.TDN_SLNO " &
                             "FROM TV_MESSAGES M LEFT JOIN TV_MESSAGE_TARGETS T ON T.TSN_SLNO = M.TSN_SLNO LEFT JOIN TV_DISPLAY_DEVICE D ON D.TDN_SLNO = T.TDN_SLNO " &
                             "WHERE M.TSN_SLNO = @SlNo", "@SlNo", SlNo)
        End Function

        ''' <summary>
        ''' The messages with their schedules, filtered by HoCode and by display type; a blank
        ''' filter takes them all.
        ''' </summary>
        Public Function LoadTVMessagesVideo(ByVal HoCode As String, ByVal DisplayType As String) As DataTable
            Return FillTable("SELECT TSN_SLNO, TSC_DISPLAYTYPE, TSC_DISPLAYIN, TSC_SCHTYPE, TSD_STARTTIME, TSD_ENDTIME FROM TV_MESSAGES " &
                             "WHERE (@HoCode = '' OR TSC_HOCODE = @HoCode) AND (@Type = '' OR TSC_DISPLAYTYPE = @Type)", "@HoCode", HoCode, "@Type", DisplayType)
        End Function

        ''' <summary>
        ''' Inserts the message, or replaces it when it has a serial, and replaces its targets.
        ''' False, and logged, when the database refuses it.
        ''' </summary>
        Public Function SaveTVMessages(ByVal _Dto As TVMessagesDto) As Boolean
            Try
                Using _Con As SqliteConnection = OpenConnection(), _Tran As SqliteTransaction = _Con.BeginTransaction()
                    With _Dto
                        NewCommand(_Con, "INSERT OR REPLACE INTO TV_MESSAGES (TSN_SLNO, TSC_HOCODE, TSC_DISPLAYTYPE, TSC_MESSAGE, TSC_FILETYPE, TSC_FILENAME, TSC_FILELINK, TSC_SCHTYPE, " &
                                   "TSD_STARTTIME, TSD_ENDTIME, TSC_DISPLAYIN, TSC_STATUS, TSC_USERCODE, TSD_EDDATE) " &
                                   "VALUES (@SlNo, @HoCode, @Type, @Message, @FileType, @FileName, @FileLink, @SchType, @Start, @End, @DisplayIn, @Status, @User, @EdDate)",
                                   "@SlNo", If(String.IsNullOrEmpty(.Tsn_SLNO), Nothing, .Tsn_SLNO), "@HoCode", .MhCode, "@Type", .Tsc_MsgType, "@Message", .TscTextMessage,
                                   "@FileType", .TSC_FILETYPE, "@FileName", .TSC_FILENAME, "@FileLink", .TSC_FILELINK, "@SchType", .SheduleType, "@Start", .PeriodFrom,
                                   "@End", .PeriodTo, "@DisplayIn", .DisplayedIn, "@Status", .TscStatus, "@User", .UserCode, "@EdDate", .Tsc_Date).ExecuteNonQuery()
                        Dim _SlNo As Object = NewCommand(_Con, "SELECT last_insert_rowid()").ExecuteScalar()
                        NewCommand(_Con, "DELETE FROM TV_MESSAGE_TARGETS WHERE TSN_SLNO = @SlNo", "@SlNo", _SlNo).ExecuteNonQuery()
                        If .DisplayedIn = "SC" AndAlso .MultiClinics IsNot Nothing Then
                            For Each _Clinic As TVMulticlinicsDto In .MultiClinics
                                NewCommand(_Con, "INSERT INTO TV_MESSAGE_TARGETS (TSN_SLNO, MH_CODE) VALUES (@SlNo, @MhCode)", "@SlNo", _SlNo, "@MhCode", _Clinic.Clinics).ExecuteNonQuery()
                            Next
                        ElseIf .DisplayedIn = "SD" AndAlso .Displays IsNot Nothing Then
                            For Each _Display As TVSpecificDisplaysDto In .Displays
                                NewCommand(_Con, "INSERT INTO TV_MESSAGE_TARGETS (TSN_SLNO, TDN_SLNO) VALUES (@SlNo, @Device)", "@SlNo", _SlNo, "@Device", _Display.DisplayDevices).ExecuteNonQuery()
                            Next
                        End If
                    End With
                    _Tran.Commit()
                End Using
                Return True
            Catch ex As Exception
                Dim _GenFun As New GenFunction
                _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message, ex, _Dto.UserCode, "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Removes the message and its targets when serial and HoCode match; True when one was removed.
        ''' </summary>
        Public Function DeleteTVMessages(ByVal SlNo As String, ByVal HoCode As String, ByVal UserCode As String) As Boolean
            Using _Con As SqliteConnection = OpenConnection(), _Tran As SqliteTransaction = _Con.BeginTransaction()
                Dim _Count As Integer = NewCommand(_Con, "DELETE FROM TV_MESSAGES WHERE TSN_SLNO = @SlNo AND TSC_HOCODE = @HoCode", "@SlNo", SlNo, "@HoCode", HoCode).ExecuteNonQuery()
                If _Count > 0 Then
                    NewCommand(_Con, "DELETE FROM TV_MESSAGE_TARGETS WHERE TSN_SLNO = @SlNo", "@SlNo", SlNo).ExecuteNonQuery()
                End If
                _Tran.Commit()
                Return _Count > 0
            End Using
        End Function
    End Class
End Namespace
