' Keeps print offsets for each printer, keyed by printer, province and lottery, and persists them
' in Printers.txt under MainPage.ProlinePlayerDirectory. Constructing PrintersAlignment loads the
' file at once. The three-argument Add registers a printer but keeps any loaded offsets; the
' five-argument Add replaces the entry with new MoveDown and MoveRight values. Save rewrites the
' whole file from the collection, one line per entry in the form key|MoveDown|MoveRight, which is
' the form Read parses back.
Imports System.Collections.ObjectModel
Public Class PrintersAlignment
    Inherits KeyedCollection(Of String, PrintAlignment)

    Public Sub New()
        Call Read()
    End Sub
    ''' <summary>
    ''' The key is PrintAlignment's Printer**Province**Lottery string, and each part is trimmed when
    ''' set, so names that differ only by surrounding spaces collide.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(ByVal item As PrintAlignment) As String
        Return item.Key
    End Function
    Public Overloads Sub Add(ByVal Printer As String, ByVal Province As String, ByVal Lottery As String)
        ' A blank printer name is ignored rather than stored.
        If Printer.Trim = "" Then Exit Sub
        Dim NewPrinter As New PrintAlignment
        NewPrinter.PrinterName = Printer
        NewPrinter.Province = Province
        NewPrinter.Lottery = Lottery
        ' An existing entry wins, so offsets loaded from the file survive this call.
        If Me.Contains(NewPrinter.Key) Then Exit Sub
        MyBase.Add(NewPrinter)
    End Sub
    Public Overloads Sub Add(ByVal Printer As String, ByVal Province As String, ByVal Lottery As String, ByVal MoveDown As String, ByVal MoveRight As String)
        If Printer.Trim = "" Then Exit Sub
        Dim NewPrinter As New PrintAlignment
        NewPrinter.PrinterName = Printer
        NewPrinter.Province = Province
        NewPrinter.Lottery = Lottery
        ' Here the new values replace any existing entry with the same key.
        If Me.Contains(NewPrinter.Key) Then Me.Remove(NewPrinter.Key)
        NewPrinter.MoveDown = MoveDown
        NewPrinter.MoveRight = MoveRight
        MyBase.Add(NewPrinter)
    End Sub
    Private Sub Read()
        Dim sFileName As String = MainPage.ProlinePlayerDirectory & "Printers.txt"
        If Not IO.File.Exists(sFileName) Then Exit Sub
        Dim fStream As New IO.StreamReader(sFileName)
        Do
            Dim LineItem As String = fStream.ReadLine
            ' Comparing a String to Nothing is also true for an empty string, so reading stops at
            ' the first blank line as well as at end of file.
            If LineItem = Nothing Then Exit Do
            Dim Items() As String = Split(LineItem, "|")
            ' A line with fewer than three pipe fields ends the read, and no lines after it are
            ' loaded.
            If Items.Length < 3 Then Exit Do
            ' The first field is split back into printer, province and lottery on the same **
            ' separator that Key joins them with.
            Dim Key() = Split(Items(0), "**")
            Call Add(Key(0), Key(1), Key(2), Items(1), Items(2))
        Loop
        fStream.Close()
    End Sub
    Public Sub Save()
        Dim sFilename As String = MainPage.ProlinePlayerDirectory & "Printers.txt"
        ' The StreamWriter replaces the file, so entries no longer in the collection are dropped.
        Dim fstream As New IO.StreamWriter(sFilename)
        Dim WriteKey As String
        For Each Printer As PrintAlignment In Me
            ' An offset that was never set is Nothing, which VB compares equal to an empty string.
            ' Entries added only through the three-argument Add are therefore not saved.
            If Printer.MoveDown <> "" Or Printer.MoveRight <> "" Then
                WriteKey = Printer.Key & "|" & Printer.MoveDown & "|" & Printer.MoveRight
                fstream.WriteLine(WriteKey)
            End If
        Next
        fstream.Close()
    End Sub
End Class
Public Class PrintAlignment
    Private vPrinterName As String
    Private vProvince As String
    Private vLottery As String
    Private vMoveDown As String
    Private vMoveRight As String

    Public Sub New()
    End Sub
    Public ReadOnly Property Key() As String
        Get
            Return vPrinterName & "**" & vProvince & "**" & vLottery
        End Get
    End Property
    Public Property PrinterName() As String
        Get
            Return vPrinterName
        End Get
        Set(ByVal value As String)
            vPrinterName = value.Trim
        End Set
    End Property
    Public Property Province() As String
        Get
            Return vProvince
        End Get
        Set(ByVal value As String)
            vProvince = value.Trim
        End Set
    End Property
    Public Property Lottery() As String
        Get
            Return vLottery
        End Get
        Set(ByVal value As String)
            vLottery = value.Trim
        End Set
    End Property
    Public Property MoveDown() As String
        Get
            Return vMoveDown
        End Get
        Set(ByVal value As String)
            vMoveDown = value.Trim
        End Set
    End Property
    Public Property MoveRight() As String
        Get
            Return vMoveRight
        End Get
        Set(ByVal value As String)
            vMoveRight = value.Trim
        End Set
    End Property
End Class
