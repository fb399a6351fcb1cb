Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Settings kept in the database's APP_SETTINGS table.
    ''' </summary>
    Public Class AppsettingsBLL
        ''' <summary>
        ''' The video file types setting; "" when unset.
        ''' </summary>
        Public Function GetVideoFileTypes() As String
            Dim _DT = FillTable("SELECT SETTING_VALUE FROM APP_SETTINGS WHERE SETTING_KEY = @Key", "@Key", "VideoFileTypes")
            If _DT.Rows.Count = 0 OrElse IsDBNull(_DT.Rows(0)(0)) Then Return ""
            Return _DT.Rows(0)(0)
        End Function
    End Class
End Namespace
