''' <summary>
''' Gives the current wall-clock time in the Eastern, Central, Atlantic and Pacific zones, converts
''' between UTC, Eastern and local time, and exposes whole-hour offsets between those zones. The
''' four shared zone objects are looked up once and read by every nested class. TimeNow converts the
''' local clock into each zone, and ZoneConvert converts values passed in. ZoneOffset derives its
''' offsets from TimeNow readings. Pause waits while the UI keeps processing messages.
''' </summary>
Public Class MyTime
    ''' <summary>
    ''' These are Windows zone IDs, and each carries its zone's daylight-saving rules, so summer
    ''' results are daylight times. If an ID is missing, the lookup throws during type
    ''' initialization.
    ''' </summary>
    Shared EasternZone As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("Eastern Standard Time")
    Shared CentralZone As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("Central Standard Time")
    Shared AtlanticZone As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("Atlantic Standard Time")
    Shared PacificZone As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("Pacific Standard Time")

    Public Shared Sub Pause(ByVal Seconds As Integer)
        Dim StartTime As Single = Microsoft.VisualBasic.Timer
        ' Timer counts seconds since midnight and drops back to zero at midnight, so the second
        ' test ends the wait there instead of looping on. DoEvents keeps the form responsive
        ' meanwhile.
        Do While Microsoft.VisualBasic.Timer < StartTime + Seconds AndAlso Microsoft.VisualBasic.Timer >= StartTime
            Application.DoEvents()
        Loop
    End Sub

    Public Class TimeNow

        Public Shared ReadOnly Property UTC As DateTime
            Get
                Return Now.ToUniversalTime
            End Get
        End Property

        Public Shared ReadOnly Property EST As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, EasternZone)
            End Get
        End Property

        Public Shared ReadOnly Property AST As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, AtlanticZone)
            End Get
        End Property

        Public Shared ReadOnly Property CST As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, CentralZone)
            End Get
        End Property

        Public Shared ReadOnly Property PST As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, PacificZone)
            End Get
        End Property


        ''' <summary>
        ''' These return the same values as EST, AST, CST and PST, and despite the names, each
        ''' follows daylight time.
        ''' </summary>
        Public Shared ReadOnly Property Eastern As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, EasternZone)
            End Get
        End Property

        Public Shared ReadOnly Property Atlantic As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, AtlanticZone)
            End Get
        End Property

        Public Shared ReadOnly Property Central As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, CentralZone)
            End Get
        End Property

        Public Shared ReadOnly Property Pacific As DateTime
            Get
                Return TimeZoneInfo.ConvertTime(DateTime.Now, TimeZoneInfo.Local, PacificZone)
            End Get
        End Property

    End Class


    Public Class ZoneConvert

        Public Shared Function UtcToEst(ByVal DateTime As DateTime) As DateTime
            ' The input is read as UTC, and a Local Kind throws. For example, 12:00 UTC in January
            ' gives 07:00.
            Return TimeZoneInfo.ConvertTimeFromUtc(DateTime, EasternZone)
        End Function

        Public Shared Function EstToLocal(ByVal DateTime As DateTime) As DateTime
            ' ConvertTime throws if the value's Kind is Utc or Local, since that contradicts the
            ' Eastern source zone, so pass an Unspecified value.
            Return TimeZoneInfo.ConvertTime(DateTime, EasternZone, TimeZoneInfo.Local)
        End Function

    End Class


    Public Class ZoneOffset
        Private Shared TimeAdjust_UtcToEst As Integer
        Private Shared TimeAdjust_EstToAt As Integer
        Private Shared TimeAdjust_EstToCt As Integer
        Private Shared TimeAdjust_EstToPt As Integer

        ''' <summary>
        ''' This runs once, on first use of ZoneOffset, so the offsets stay fixed after a later
        ''' daylight-saving switch. Each difference subtracts clock readings taken a moment apart,
        ''' and CInt rounds away the fraction. In January, 07:00 EST minus 12:00 UTC gives -5, AST
        ''' minus EST gives 1, and PST minus EST gives -3.
        ''' </summary>
        Shared Sub New()
            TimeAdjust_UtcToEst = CInt((MyTime.TimeNow.EST - Now.ToUniversalTime).TotalHours)
            TimeAdjust_EstToAt = CInt((MyTime.TimeNow.AST - MyTime.TimeNow.EST).TotalHours)
            TimeAdjust_EstToCt = CInt((MyTime.TimeNow.CST - MyTime.TimeNow.EST).TotalHours)
            TimeAdjust_EstToPt = CInt((MyTime.TimeNow.PST - MyTime.TimeNow.EST).TotalHours)
        End Sub


        Public Shared ReadOnly Property UtcToEst As Integer
            Get
                Return TimeAdjust_UtcToEst
            End Get
        End Property
        Public Shared ReadOnly Property EstToAst As Integer
            Get
                Return TimeAdjust_EstToAt
            End Get
        End Property
        Public Shared ReadOnly Property EstToCst As Integer
            Get
                Return TimeAdjust_EstToCt
            End Get
        End Property
        Public Shared ReadOnly Property EstToPst As Integer
            Get
                Return TimeAdjust_EstToPt
            End Get
        End Property
    End Class


End Class
