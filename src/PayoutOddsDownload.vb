Imports System.IO.Compression
Imports System.Text
Imports System.IO

''' <summary>
''' Wraps HttpWebRequest so that each call to TransferData performs one download. TransferData
''' clears the page and error, runs a GET or a POST, then classifies the outcome, and the read-only
''' properties expose that last outcome. Cookies from a response are kept in the instance and
''' offered on later GET requests, so reusing one object carries a session across calls.
''' </summary>
Public Class InternetDownload
    Private sWebPage As String
    Private sStatus As String
    Private sErrorDescription As String
    Private sRespondingUri As String
    Private sRedirectLocation As String
    Private bTransferError As Boolean
    Private bAllowAutoRedirect As Boolean = True
    ''' <summary>
    ''' Replaced by each response that carries cookies. A GET sends these cookies through a
    ''' CookieContainer only when the collection is not empty.
    ''' </summary>
    Private myCookieCollection As New System.Net.CookieCollection
    ''' <summary>
    ''' Holds the raw Set-Cookie header from the last successful GET, which is sent back as a Cookie
    ''' header on the next GET.
    ''' </summary>
    Private CookieHeaderValues As String
    ''' <summary>
    ''' Encoding name used to read responses. When it is unset or empty, the system default encoding
    ''' is used.
    ''' </summary>
    Private vEncoding As String

    ''' <summary>
    ''' Any Method other than GET is sent as a form POST with FormData as the body. The page, error
    ''' text and error flag are reset first, so they describe only this call. Status, RespondingUri
    ''' and RedirectLocation are not reset, and the last two are set only by a successful GET.
    ''' </summary>
    Public Function TransferData(ByVal Url As String, Optional ByVal Method As String = "GET", Optional ByVal FormData As String = "") As String
        sWebPage = "" : sErrorDescription = "" : bTransferError = False
        If Method = "GET" Then
            DownloadUsingInternetRequest(Url)
        Else
            DownloadUsingInternetRequestPost(Url, FormData)
        End If
        CheckForTransferError()
        Return sWebPage
    End Function
    Public Property AllowAutoRedirect() As Boolean
        Get
            Return bAllowAutoRedirect
        End Get
        Set(ByVal value As Boolean)
            bAllowAutoRedirect = value
        End Set
    End Property
    Public Property TextEncoding() As String
        Get
            Return vEncoding
        End Get
        Set(ByVal value As String)
            vEncoding = value
        End Set
    End Property
    Public ReadOnly Property WebPage() As String
        Get
            Return sWebPage
        End Get
    End Property

    Public ReadOnly Property Status() As String
        Get
            Return sStatus
        End Get
    End Property

    Public ReadOnly Property TransferError() As Boolean
        Get
            Return bTransferError
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Return sErrorDescription
        End Get
    End Property

    Public ReadOnly Property RespondingUri() As String
        Get
            Return sRespondingUri
        End Get
    End Property

    Public ReadOnly Property RedirectLocation() As String
        Get
            Return sRedirectLocation
        End Get
    End Property

    Private Sub DownloadUsingInternetRequest(ByVal Url As String)
        Dim VarRequest As System.Net.HttpWebRequest
        Dim VarResponse As System.Net.HttpWebResponse = Nothing
        Dim varUri As New Uri(Url)

        Try
            VarRequest = DirectCast(System.Net.WebRequest.Create(varUri), System.Net.HttpWebRequest)
            VarRequest.AllowAutoRedirect = bAllowAutoRedirect
            ' Timeout is in milliseconds, so a request gives up after 10 seconds. The resulting
            ' exception ends up in ErrorDescription.
            VarRequest.Timeout = 10000
            ' A CookieContainer is attached only when cookies are stored. On the first GET the
            ' response's Cookies list therefore stays empty, and the Set-Cookie header captured
            ' below carries the session instead.
            If Not IsNothing(myCookieCollection) AndAlso myCookieCollection.Count > 0 Then
                VarRequest.CookieContainer = New System.Net.CookieContainer()
                VarRequest.CookieContainer.Add(myCookieCollection)
            End If

            ' A missing Set-Cookie header leaves Nothing here. VB treats Nothing as equal to an
            ' empty string, so no Cookie header is added.
            If CookieHeaderValues <> "" Then
                With VarRequest.Headers
                    .Add("Cookie:" & CookieHeaderValues)
                End With
            End If

            VarResponse = DirectCast(VarRequest.GetResponse(), System.Net.HttpWebResponse)
            Dim receiveStream As IO.Stream = VarResponse.GetResponseStream()
            ' An encoding name that GetEncoding does not recognise throws, and the catch turns
            ' that into an error description.
            Dim ReadStream As New IO.StreamReader(receiveStream, If(vEncoding = "", System.Text.Encoding.Default, System.Text.Encoding.GetEncoding(vEncoding)))

            sWebPage = ReadStream.ReadToEnd()
            If VarResponse.Cookies.Count > 0 Then myCookieCollection = VarResponse.Cookies

            Dim myCollection As Net.WebHeaderCollection = VarResponse.Headers()
            CookieHeaderValues = myCollection.Item("Set-Cookie")

            ' Address holds the final address after any automatic redirect. With AllowAutoRedirect
            ' set to False, a redirect answer is returned as it is, and its target is read from
            ' the Location header.
            sRespondingUri = VarRequest.Address.ToString()
            sRedirectLocation = (myCollection.Item("Location"))

        Catch ex As Exception
            sErrorDescription = ex.Message
        Finally
            ' Closing the response releases the connection whether or not reading succeeded.
            If Not VarResponse Is Nothing Then VarResponse.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Posts FormData as ASCII form data, so the caller must pass it already encoded; non-ASCII
    ''' characters would become question marks. A new, empty CookieContainer is attached so that
    ''' response cookies are collected. Stored cookies are not sent with a POST.
    ''' </summary>
    Private Sub DownloadUsingInternetRequestPost(ByVal Url As String, Optional ByVal FormData As String = "")

        Dim VarResponse As System.Net.HttpWebResponse = Nothing
        Dim varUri As New Uri(Url)
        Try

            Dim VarRequest As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(varUri), System.Net.HttpWebRequest)

            VarRequest.Method = "POST"
            VarRequest.ContentType = "application/x-www-form-urlencoded"
            VarRequest.Timeout = 10000

            Dim data As Byte() = System.Text.Encoding.ASCII.GetBytes(FormData)
            ' ContentLength must equal the number of bytes written to the request stream, or the
            ' request fails.
            VarRequest.ContentLength = data.Length
            VarRequest.CookieContainer = New System.Net.CookieContainer()

            Dim newStream As System.IO.Stream = VarRequest.GetRequestStream()
            newStream.Write(data, 0, data.Length)
            ' The request stream must be closed before GetResponse completes the request.
            newStream.Close()

            VarResponse = DirectCast(VarRequest.GetResponse(), System.Net.HttpWebResponse)
            If VarResponse.Cookies.Count > 0 Then myCookieCollection = VarResponse.Cookies


            Dim receiveStream As System.IO.Stream = VarResponse.GetResponseStream()
            Dim ReadStream As New System.IO.StreamReader(receiveStream, If(vEncoding = "", System.Text.Encoding.Default, System.Text.Encoding.GetEncoding(vEncoding)))
            sWebPage = ReadStream.ReadToEnd()

        Catch ex As Exception
            sErrorDescription = ex.Message
        Finally
            If Not VarResponse Is Nothing Then VarResponse.Close()
        End Try
    End Sub
    ''' <summary>
    ''' An exception message takes precedence. Without one, an empty page is reported as Server Not
    ''' found, and a page whose first 100 characters contain 404 is reported as file not found, even
    ''' when that text is page data. The error flag and Status follow from whether a description was
    ''' set.
    ''' </summary>
    Private Sub CheckForTransferError()
        Dim sError As String = Left(sWebPage, 100)

        If sErrorDescription = "" Then
            If sWebPage = "" Then
                sErrorDescription = "Server Not found"
            ElseIf sError.Contains("404") Then
                sErrorDescription = "(404) File not found"
            End If
        End If

        If sErrorDescription <> "" Then
            bTransferError = True
            sStatus = "Web download failed"
        Else
            sStatus = "Download successful"
        End If

    End Sub
End Class

''' <summary>
''' Holds one LleList for each province, lottery type and optional program, looked up by the list's
''' Key, for example Ontario PointSpread Nfl. The constructor seeds the known lists, and Read and
''' UpdateLleLists merge the day's saved parlays into them. Save writes them back to LleList.txt in
''' the layout UpdateLleLists expects.
''' </summary>
Public Class LleCollectionClass
    Inherits System.Collections.ObjectModel.KeyedCollection(Of String, LleList)
    ' A collection of LleLists 

    ' Key is like Ontario Prolineor Western Totals for each of the alg provinces

    Private vLastUpdate As Date      ' Date of last odds update online
    Private dtLastChecked As Date    ' Date and time last File was downloaded (local computer)

    ''' <summary>
    ''' Every key here must be unique, because adding a second list with the same Key makes
    ''' KeyedCollection throw.
    ''' </summary>
    Public Sub New()
        Dim x As LleList
        x = New LleList("Ontario", "Proline") : Me.Add(x)
        x = New LleList("Ontario", "PointSpread", "Nfl") : Me.Add(x)
        x = New LleList("Ontario", "PointSpread", "Cfb") : Me.Add(x)
        x = New LleList("Ontario", "PointSpread", "Nba") : Me.Add(x)
        x = New LleList("Ontario", "PointSpread", "Cbb") : Me.Add(x)
        x = New LleList("Ontario", "PointSpread", "Mlb") : Me.Add(x)
        x = New LleList("Ontario", "PointSpread", "Nhl") : Me.Add(x)

        x = New LleList("Atlantic", "Proline") : Me.Add(x)
        x = New LleList("Atlantic", "Totals") : Me.Add(x)
        x = New LleList("Atlantic", "PointSpread") : Me.Add(x)

        x = New LleList("Western", "Proline") : Me.Add(x)
        x = New LleList("Western", "Totals") : Me.Add(x)
        x = New LleList("Western", "Props") : Me.add(x)
        x = New LleList("Western", "PointSpread", "Ftb") : Me.Add(x)
        x = New LleList("Western", "PointSpread", "Hky") : Me.Add(x)
        x = New LleList("Western", "PointSpread", "Bbl") : Me.Add(x)
        x = New LleList("Western", "PointSpread", "Bkt") : Me.Add(x)
        x = New LleList("Western", "PointSpread", "Glf") : Me.Add(x)

        x = New LleList("BritishColumbia", "Proline") : Me.Add(x)
        x = New LleList("BritishColumbia", "Totals") : Me.Add(x)
        x = New LleList("BritishColumbia", "PointSpread") : Me.Add(x)

    End Sub

    ReadOnly Property LastUpdate() As Date
        Get
            Return vLastUpdate
        End Get
    End Property

    Property LastChecked() As Date
        Get
            Return dtLastChecked
        End Get
        Set(ByVal value As Date)
            dtLastChecked = value
        End Set
    End Property

    ''' <summary>
    ''' Only the date parts are compared. An update from any earlier day reports not updated yet,
    ''' while an update from today shows the month, day and 12-hour time.
    ''' </summary>
    Public ReadOnly Property LastUpdateStatus() As String
        Get

            If vLastUpdate.Date < Today.Date Then
                Return "Payout odds file has not been updated yet"
            Else
                Return "Payout odds last update at  " & Format(LastUpdate, "MM/dd  hh:mm tt")
            End If
        End Get

    End Property
    Protected Overrides Function GetKeyForItem(ByVal item As LleList) As String
        ' Dtermins the key for each individual LleList
        Return item.Key
    End Function

    ''' <summary>
    ''' Overwrites LleList.txt with today's date on the first line. Each list follows as a bracketed
    ''' key line and then its parlays, one per line. Line endings are set to CR LF because
    ''' UpdateLleLists splits on vbCrLf, and the date format matches the one it parses.
    ''' </summary>
    Public Sub Save()
        Dim LleUpdateFile As String = IO.Path.Combine(IxvoToDirectory, "LleList.txt")
        Dim wr As New IO.StreamWriter(LleUpdateFile)
        wr.NewLine = vbCrLf


        Dim s As String = Format(Today.Date, "MM-dd-yyyy")
        wr.WriteLine(s)
        For Each x As LleList In Me
            wr.WriteLine("[" & x.Key & "]")
            For Each y As DictionaryEntry In x.LleParlays
                wr.WriteLine(y.Value)
            Next
        Next
        wr.Close()
    End Sub
    ''' <summary>
    ''' Does nothing when the file is missing. Otherwise it passes the whole text to UpdateLleLists,
    ''' which adds to the existing lists instead of replacing them.
    ''' </summary>
    Public Sub Read()
        Dim strFile = IO.Path.Combine(IxvoToDirectory, "LleList.txt")
        If Not IO.File.Exists(strFile) Then Exit Sub
        Dim LleData As String = My.Computer.FileSystem.ReadAllText(strFile)
        UpdateLleLists(LleData)
    End Sub
    ''' <summary>
    ''' Only data saved today is used. The first line must parse as MM-dd-yyyy and equal today's
    ''' date, otherwise all of the data is ignored.
    ''' </summary>
    Public Sub UpdateLleLists(ByVal LleData As String)

        If LleData.Trim = "" Then Exit Sub

        Dim x As LleList = Nothing
        Dim LleArray() As String = Split(LleData, vbCrLf)
        Dim LleDate As Date
        ' Date is 1st line of Lle List –– format is mm-dd-yyyy

        Try
            LleDate = Date.ParseExact(LleArray(0).Trim, "MM-dd-yyyy", Globalization.CultureInfo.CurrentCulture)
            If LleDate <> Today.Date Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        ' Lines before the first bracketed section, including the date line itself, are skipped
        ' because x is still Nothing. Blank lines and other lines without a dash are dropped by
        ' LleList.Add.
        For Each LleLine As String In LleArray
            If Mid(LleLine, 1, 1) = "[" Then
                Dim SectionKey = MyRoutines.PartBetween(LleLine, "[", "]")
                ' A section key not seeded by the constructor gets a new list built from that key,
                ' so every section in the data ends up with a list.
                If Not Me.Contains(SectionKey) Then
                    Me.Add(New LleList(SectionKey))
                End If
                x = Me.Item(SectionKey)
            Else
                If Not IsNothing(x) Then x.Add(LleLine)
            End If
        Next
    End Sub

End Class
''' <summary>
''' Holds one province and lottery type's set of parlays. Each parlay is stored once in a sorted
''' form, so the same selections in any order count as one entry. The key joins province, type and,
''' when present, the program number with single spaces.
''' </summary>
Public Class LleList

    Private vProvince As String
    Private vLotteryType As String
    Private vProgramNumber As String
    Private vKey As String
    Private vLleParlaysList As New SortedList
    Public Sub New(ByVal Province As String, _
                   ByVal LotteryType As String)
        vProvince = Province
        vLotteryType = LotteryType
        vProgramNumber = ""
        vKey = vProvince & " " & vLotteryType

    End Sub
    Public Sub New(ByVal Province As String, _
                   ByVal LotteryType As String, _
                   ByVal ProgramNumber As String)

        vProvince = Province
        vLotteryType = LotteryType
        vProgramNumber = ProgramNumber
        vKey = vProvince & " " & vLotteryType
        If vProgramNumber <> "" Then vKey &= " " & vProgramNumber
    End Sub
    ''' <summary>
    ''' Rebuilds the key from the split pieces using the same rule as the other constructors, so a
    ''' bracketed key read from LleList.txt matches the seeded list's key. The third piece is always
    ''' read, so MyRoutines.Split must return at least three pieces.
    ''' </summary>
    Public Sub New(ByVal SectionKey As String)
        Dim ListKey() As String = MyRoutines.Split(SectionKey, " ", 3)
        vProvince = ListKey(0)
        vLotteryType = ListKey(1)
        vProgramNumber = ListKey(2)
        vKey = vProvince & " " & vLotteryType
        If vProgramNumber <> "" Then vKey &= " " & vProgramNumber
    End Sub

    ReadOnly Property Key() As String
        Get
            Return vKey
        End Get
    End Property

    ''' <summary>
    ''' Rejects the whole parlay if it has no dash, if PlaysCollection.ConvertPlayItem returns an
    ''' empty string for any item, or if two items convert to the same value. Otherwise the
    ''' converted items are sorted, joined with dashes and stored once.
    ''' </summary>
    Sub Add(ByVal ParlayItem As String)
        Dim vSortedItem As New SortedList
        If Not ParlayItem.Contains("-") Then Exit Sub

        Dim PiList() As String = Split(ParlayItem, "-")
        For Each PlayItem In PiList
            Dim ptype As String = PlaysCollection.ConvertPlayItem(vProvince, vLotteryType, PlayItem)
            If ptype = "" Then
                Exit Sub
            ElseIf vSortedItem.Contains(ptype) Then
                Exit Sub
            Else
                vSortedItem.Add(ptype, ptype)
            End If
        Next

        Dim vSortedParlay As String = ""
        ' Because SortedList orders the items, the stored string does not depend on input order.
        ' For example, items converting to B and A are both stored as A-B.
        For Each vItem As DictionaryEntry In vSortedItem
            vSortedParlay &= "-" & vItem.Value
        Next

        vSortedParlay = Mid(vSortedParlay, 2)
        ' An entry that is already stored is ignored, so reading the same data again adds nothing.
        If vLleParlaysList.Contains(vSortedParlay) Then Exit Sub

        vLleParlaysList.Add(vSortedParlay, vSortedParlay)

    End Sub
    Public Sub Clear()
        vLleParlaysList.Clear()
    End Sub
    Public Sub Remove(ByVal Item As String)
        ' Me(Item) calls the default Contains property, so only an entry that is already present
        ' is removed.
        If Me(Item) Then vLleParlaysList.Remove(Item)
    End Sub
    Default ReadOnly Property Contains(ByVal ParlayKey As String)
        Get
            Return vLleParlaysList.Contains(ParlayKey)
        End Get
    End Property
    ReadOnly Property Province() As String
        Get
            Return vProvince
        End Get
    End Property
    
    ReadOnly Property LotteryType() As String
        Get
            Return vLotteryType
        End Get
    End Property
    ReadOnly Property ProgramNumber() As String
        Get
            Return vProgramNumber
        End Get
    End Property
    ''' <summary>
    ''' Returns the internal list itself, so changes made through it affect this LleList. Save reads
    ''' its values.
    ''' </summary>
    ReadOnly Property LleParlays() As System.Collections.SortedList
        Get
            Return vLleParlaysList
        End Get
    End Property
End Class
