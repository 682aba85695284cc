Imports System.IO

Module MainPage

#Region "Public Values set here and referenced throughout program"


    'External Values used to designate internal settings


    Public Provinces As New ProvincesClass
    ''' <summary>
    ''' Tab names in use are stored as the table's values, and RequestNewTabName checks only the
    ''' values, never the keys.
    ''' </summary>
    Public TabNamesInUse As New Hashtable

#End Region

    Public UserAccessLevel As AccessLevels
    Public TrialVersion As Boolean
    Public TrialText As String
    ''' <summary>
    ''' Forms part of both the odds download address and the local odds file name built in Main. For
    ''' example, a premium user gets Ppm_V160_Premium.dat.
    ''' </summary>
    Public DataVersion As String = "V160"
    Public IxvoToDirectory As String
    Public ProlinePlayerDirectory As String

    Public ProlinePayoutOdds As New PayoutOddsClass
    Public LLECollection As New LleCollectionClass
    Public PayoutOddsUrl As String
    Public PayoutOddsFile As String
    Public PayoutOddsUserName As String
    Public PayoutOddsPassword As String
    Public ExpirationDate As Date
    Public ProgramHasExpired As Boolean

    Public ErrorLogFile As String

    Public PlaysSortMethod As PlaysSortOptions
    Public ParlaysSortDefault As ParlaysCollection.SortOptions

    ''' <summary>
    ''' Each of these three values is half the one before it.
    ''' </summary>
    Public WinProb10Right As Single = 0.0009765625
    Public Winprob11Right As Single = 0.00048828125
    Public Winprob12Right As Single = 0.00024414062
    ''' <summary>
    ''' The upper bound is 3, so the array holds four strings, at indexes 0 to 3.
    ''' </summary>
    Public ProgramStatus(3) As String
    Public PrintersAlign As PrintersAlignment

    Public Enum ProvinceNames
        Atlantic
        Ontario
        Western
        BritishColumbia
    End Enum
    Public Enum LotteryType
        Proline
        PointSpread
        Totals
        Props
    End Enum
    Public Enum AccessLevels
        Basic
        Registered
        Premium
    End Enum

    Public Enum PlaysSortOptions
        ByTime
        ByNumber
        ByEdge
    End Enum
    Public Enum VerifyAccessStatus
        VerifyConnectionError
        ProgramNotRegistered
        UserNotFound
        BasicAccessOnly
        UserAccountExpired
        RegisteredAccessApproved
        PremiumAccessApproved
    End Enum

    ''' <summary>
    ''' Startup runs in a fixed order: the expiry flag, the data folder, the daily error log, then
    ''' the access check. The folder must exist before the log is touched. The access level must be
    ''' known before the odds address and file name are built, because both include its name.
    ''' </summary>
    Public Sub Main()

        ExpirationDate = New Date(2018, 6, 1)

        ' The flag is only ever set to True here. A date on or before the expiration date leaves
        ' it at its default of False.
        If Now.Date > ExpirationDate Then ProgramHasExpired = True

        IxvoToDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments _
                                 & "\IxvoTo\"
        ProlinePlayerDirectory = IxvoToDirectory

        ' The folder is created under My Documents on first run. The error log, the odds file and
        ' LleList.txt are all kept here.
        If My.Computer.FileSystem.DirectoryExists(IxvoToDirectory) = False Then _
            My.Computer.FileSystem.CreateDirectory(IxvoToDirectory)

        ErrorLogFile = IO.Path.Combine(IxvoToDirectory, "ErrorLog.txt")
        Dim strErrFile As String = ""

        ' The log covers one day. Its first line holds the date it was started. If that date
        ' differs from the date of myTime.timeNow.EST, or can't be parsed, the old contents are
        ' discarded and the file is rewritten.
        If IO.File.Exists(ErrorLogFile) Then
            strErrFile = My.Computer.FileSystem.ReadAllText(ErrorLogFile) & vbCrLf
            ' Split with a limit of 3 leaves the date line in z(0) and the rest of the log in the
            ' later parts. Only z(0) is inspected.
            Dim z() As String = Split(strErrFile, vbCrLf, 3)
            Try
                Dim strDate = z(0).Trim
                Dim DateToCheck = Date.ParseExact(strDate, "MM-dd-yyyy", Globalization.CultureInfo.CurrentCulture).Date
                If DateToCheck <> myTime.timeNow.EST.Date Then strErrFile = ""
            Catch ex As Exception
                strErrFile = ""
            End Try
        End If

        If strErrFile = "" Then
            ' error log file doesn't exist –– create new date set at start of program and initialize
            strErrFile = Format(myTime.timeNow.EST, "MM-dd-yyyy") & vbCrLf
            ' Writing with append set to False replaces an earlier day's log with the date line, a
            ' program version line and a blank line.
            strErrFile &= "ProlineParlayMaker " & My.Application.Info.Version.ToString & vbCrLf & vbCrLf
            My.Computer.FileSystem.WriteAllText(ErrorLogFile, strErrFile, False)
        End If
        ' No line break is written here. The Access level line appended later therefore lands on
        ' the same line, for example 09:15, four spaces, Program started, then Access level :
        ' Basic.
        My.Computer.FileSystem.WriteAllText(ErrorLogFile, Format(myTime.timeNow.EST, "HH:mm") & Space(4) & "Program started     ", True)

        UserAccessLevel = AccessLevels.Basic

        ' Set default access level. Other levels will be ser if passcode verifies premium or registered users

        Dim AccessStatus As VerifyAccessStatus = VerifyAccessStatus.VerifyConnectionError

        Dim ErrorMessage As String = ""

        ' This call overwrites the Basic default. It also sets AccessStatus, and on an exception
        ' ErrorMessage, through its ByRef parameters.
        UserAccessLevel = VerifyUserAccessLevel(AccessStatus, ErrorMessage)

        PayoutOddsUserName = "OddsReader01"

        PayoutOddsPassword = "YOUR_PASSWORD_HERE"

        ' The access level name goes into the file name, so Basic, Registered and Premium users
        ' fetch and store different files, for example Ppm_V160_Registered.dat.
        PayoutOddsUrl = "http://www.oddsfeed.example/PpmData/members/Ppm_" & DataVersion & "_" & System.Enum.GetName(GetType(AccessLevels), UserAccessLevel) & ".dat"
        PayoutOddsFile = IO.Path.Combine(IxvoToDirectory, "Ppm_" & DataVersion & "_" & System.Enum.GetName(GetType(AccessLevels), UserAccessLevel) & ".dat")
        My.Computer.FileSystem.WriteAllText(ErrorLogFile, "Access level : " & System.Enum.GetName(GetType(AccessLevels), UserAccessLevel) & vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(ErrorLogFile, "         PayoutOddsUrl = " & PayoutOddsUrl & vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(ErrorLogFile, "         PayoutOddsFile = " & PayoutOddsFile & vbCrLf, True)
       
        PrintersAlign = New PrintersAlignment

        End Sub

    ''' <summary>
    ''' Returns the requested name if no tab uses it. Otherwise it cuts the name at the first
    ''' parenthesis, tries that base, then numbers the base from 2 upward. Example: if Ontario and
    ''' Ontario (2) are both taken, a request for Ontario (2) reduces to Ontario, skips Ontario (2)
    ''' and returns Ontario (3).
    ''' </summary>
    Function RequestNewTabName(ByVal RequestedName As String) As String
        If Not TabNamesInUse.ContainsValue(RequestedName) Then Return RequestedName

        If RequestedName.Contains("(") Then
            Dim index As Int32 = RequestedName.IndexOf("(")
            RequestedName = RequestedName.Substring(0, index).Trim
            If Not TabNamesInUse.ContainsValue(RequestedName) Then Return RequestedName
        End If

        Dim i As Int32 = 2
        ' The loop ends because the table holds finitely many names, so some numbered candidate is
        ' eventually free.
        Do While True
            Dim strCandidate = RequestedName & " (" & i & ")"
            If Not TabNamesInUse.ContainsValue(strCandidate) Then Return strCandidate
            i += 1
        Loop

    End Function
    ''' <summary>
    ''' Returns the access level and reports the reason through AccessStatus, which every path sets.
    ''' ErrorMessage is set only when an exception is caught. Empty stored credentials return Basic
    ''' without any network request.
    ''' </summary>
    Function VerifyUserAccessLevel(ByRef AccessStatus As VerifyAccessStatus, ByRef ErrorMessage As String) As AccessLevels

        If My.Settings.Password.Trim = "" OrElse My.Settings.UserName.Trim = "" Then
            AccessStatus = VerifyAccessStatus.ProgramNotRegistered
            Return AccessLevels.Basic
        End If

        Dim AccessLevel As AccessLevels = Nothing
        AccessLevel = AccessLevels.Basic

        Try
            Dim strUrl As String = "http://www.oddsfeed.example/PpmData/PassCheck.php?username=" & My.Settings.UserName.Trim & "&password=" & My.Settings.Password.Trim

            Dim w As New WebPageViewer
            w.Start(strUrl)
            ' The text read from WebPageViewer is searched for marker phrases. The denial checks
            ' run first, so a page holding both a denial and a level marker counts as denied.
            Dim strDoc = w.Document

            If strDoc.Contains("ACCESS DENIED") Then
                AccessStatus = VerifyAccessStatus.UserNotFound
                Return AccessLevels.Basic
            ElseIf strDoc.Contains("ACCOUNT EXPIRED") Then
                AccessStatus = VerifyAccessStatus.UserAccountExpired
                Return AccessLevels.Registered
            ElseIf strDoc.Contains("Please login") Then
                AccessStatus = VerifyAccessStatus.UserNotFound
                Return AccessLevels.Basic
            End If

            'If we get this far, then account should be registered

            If strDoc.Contains("*** ALL ***") Or strDoc.Contains("*** PREMIUM ***") Then
                AccessStatus = VerifyAccessStatus.PremiumAccessApproved
                AccessLevel = AccessLevels.Premium
            ElseIf strDoc.Contains("*** REGISTERED ***") Then
                AccessStatus = VerifyAccessStatus.RegisteredAccessApproved
                AccessLevel = AccessLevels.Registered
            Else
                AccessStatus = VerifyAccessStatus.UserNotFound
                Return AccessLevels.Basic
            End If

            'User type verified; now verify that it has not expired

            If AccessLevel = AccessLevels.Premium Then
                strDoc = strDoc.Substring(strDoc.IndexOf("*** PREMIUM ***"))
                ' Skips the four characters of EXP: plus one more, then takes eight characters.
                ' These are read as day, separator, month, separator, two-digit year, and the year
                ' gets 2000 added.
                Dim strExpiration = strDoc.Substring(strDoc.IndexOf("EXP:") + 5, 8)
                Dim intDate As Integer = CInt(Mid(strExpiration, 1, 2))
                Dim intMonth As Integer = CInt(Mid(strExpiration, 4, 2))
                Dim intYear As Integer = CInt(Mid(strExpiration, 7, 2)) + 2000
                Dim tExpirationDate As New Date(intYear, intMonth, intDate)
                ' The parsed date is at midnight, so on the expiry day itself Now is already
                ' later. The account therefore counts as expired and drops to Registered.
                If tExpirationDate < Now Then
                    AccessStatus = VerifyAccessStatus.UserAccountExpired
                    Return AccessLevels.Registered
                End If
            End If

        Catch ex As Exception
            AccessStatus = VerifyAccessStatus.VerifyConnectionError
            ErrorMessage = ex.Message
            Return AccessLevels.Basic
        End Try

        Return AccessLevel

    End Function
    ''' <summary>
    ''' Reads the form's text boxes each time it is asked. A non-numeric bankroll gives 0, and the
    ''' adjustment multiplies only when it is numeric and above zero. Example: 500 with 0.5 gives
    ''' 250, while 500 with a blank or 0 adjustment stays 500.
    ''' </summary>
    Public ReadOnly Property Bankroll() As Single
        Get
            Dim lnBankroll As Single = 0
            If IsNumeric(frmParlayMaker.txtBankroll.Text) Then
                lnBankroll = frmParlayMaker.txtBankroll.Text
            Else
                Return 0
            End If

            If IsNumeric(frmParlayMaker.txtBankrollAdjust.Text) Then
                Dim lnAdjust As Single = frmParlayMaker.txtBankrollAdjust.Text
                If lnAdjust > 0 Then lnBankroll *= lnAdjust
            End If

            Return lnBankroll
        End Get
    End Property
    ''' <summary>
    ''' Builds a key that ignores selection order by sorting the dash-separated selections as
    ''' strings and joining them again. B12-A3 and A3-B12 both give A3-B12. A description with no
    ''' dash is returned unchanged.
    ''' </summary>
    Public Function ConvertParlayDescriptionToKey(ByVal Description As String) As String
        If Not Description.Contains("-") Then Return Description

        Dim strKey = ""
        Dim ParlaySelections() As String = Split(Description, "-")
        Dim xPlayList As New SortedList
        For Each PlayDescription In ParlaySelections
            Dim strSelection = PlayDescription
            ' SortedList keys must be unique, so a description that repeats a selection makes Add
            ' throw.
            xPlayList.Add(strSelection, strSelection)
        Next
        ' Sorting compares strings, not numbers, so 12 comes before 9.
        For y = 0 To xPlayList.Count - 1
            strKey &= "-" & xPlayList.GetByIndex(y)
        Next
        ' Mid from position 2 drops the dash added in front of the first selection.
        Return Mid(strKey, 2)

    End Function

End Module
