Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' One TV message as the page hands it to TVDisplaySystemBLL.SaveTVMessages.
    ''' </summary>
    Public Class TVMessagesDto
        ''' <summary>
        ''' Empty or Nothing is saved as NULL, so SaveTVMessages adds a new message; any other value
        ''' replaces the message with that serial.
        ''' </summary>
        Public Property Tsn_SLNO As String
        ''' <summary>
        ''' Saved as TSC_HOCODE, the owner that the message lists and deletes filter on, not a
        ''' target clinic.
        ''' </summary>
        Public Property MhCode As String
        Public Property Tsc_MsgType As String
        Public Property TscTextMessage As String
        Public Property SheduleType As String
        ''' <summary>
        ''' SC saves MultiClinics as targets, SD saves Displays; any other value, such as AC, saves
        ''' no target.
        ''' </summary>
        Public Property DisplayedIn As String
        Public Property PeriodFrom As DateTime
        Public Property PeriodTo As DateTime
        Public Property TscStatus As String
        Public Property MultiClinics As List(Of TVMulticlinicsDto)
        Public Property Displays As List(Of TVSpecificDisplaysDto)
        Public Property UserCode As String
        Public Property Tsc_Date As DateTime
        Public Property TSC_FILETYPE As String
        Public Property TSC_FILENAME As String
        Public Property TSC_FILELINK As String
    End Class

    Public Class TVMulticlinicsDto
        Public Property Clinics As String
    End Class

    Public Class TVSpecificDisplaysDto
        Public Property DisplayDevices As String
    End Class
End Namespace
