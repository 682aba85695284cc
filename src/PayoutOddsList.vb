' One tab of payout-odds items, keyed by item description and identified by the key "Province
' LotteryType [ProgramNumber]". All three constructors build that key and mark PointSpread lists,
' and BritishColumbia Totals, as fixed-price. GeneratePlayList filters the items into a VB
' Collection for play.
Imports System.Collections.ObjectModel
Public Class PayoutOddsList
    Inherits KeyedCollection(Of String, PayoutOddsItem)

    Private vProvince As String : Private vLotteryType As String
    Private vProgramNumber As String : Private vKey As String
    Private bPayoutPricesFixed As Boolean

    Public Sub New(Province As String, LotteryType As String)
        vProvince = Province : vLotteryType = LotteryType : vProgramNumber = "" : vKey = vProvince & " " & vLotteryType
        If vLotteryType = "PointSpread" _
           Or (vProvince = "BritishColumbia" And vLotteryType = "Totals") Then
            bPayoutPricesFixed = True
        End If
    End Sub

    Public Sub New(Province As String, LotteryType As String, ProgramNumber As String)
        vProvince = Province : vLotteryType = LotteryType : vProgramNumber = ProgramNumber : vKey = vProvince & " " & vLotteryType
        If vProgramNumber <> "" Then vKey &= " " & vProgramNumber
        If vLotteryType = "PointSpread" _
            Or (vProvince = "BritishColumbia" And vLotteryType = "Totals") Then
            bPayoutPricesFixed = True
        End If
    End Sub

    ''' <summary>
    ''' Parses a key such as "Ontario Props 7". The card part is appended to the key only when it is
    ''' non-empty.
    ''' </summary>
    Public Sub New(SectionKey As String)
        Dim KeyParts() As String = MyRoutines.Split(SectionKey, " ", 3)
        vProvince = KeyParts(0)
        vLotteryType = KeyParts(1)
        vProgramNumber = KeyParts(2)
        vKey = vProvince & " " & vLotteryType
        If vProgramNumber <> "" Then vKey &= " " & vProgramNumber
        If vLotteryType = "PointSpread" _
            Or (vProvince = "BritishColumbia" And vLotteryType = "Totals") Then
            bPayoutPricesFixed = True
        End If
    End Sub

    ReadOnly Property Key As String
        Get
            Return vKey
        End Get
    End Property

    ''' <summary>
    ''' Items are keyed by Description, so adding two items with the same description throws
    ''' ArgumentException.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(item As PayoutOddsItem) As String
        Return item.Description
    End Function

    Overloads ReadOnly Property Province As String
        Get
            Return vProvince
        End Get
    End Property

    Overloads ReadOnly Property LotteryType As String
        Get
            Return vLotteryType
        End Get
    End Property

    Overloads ReadOnly Property ProgramNumber As String
        Get
            Return vProgramNumber
        End Get
    End Property

    Overloads ReadOnly Property PayoutPricesFixed As Boolean
        Get
            Return bPayoutPricesFixed
        End Get
    End Property

    Public Function GeneratePlayList(MinWinExpect As String, StartTime As DateTime) As Collection
        Dim PlayList As New Collection
        ' Val turns non-numeric text into 0, so a blank minimum lets through every valid,
        ' non-negative win expectation.
        Dim MinWinExpect_Sgl As Single = CSng(Val(MinWinExpect))
        For Each Item As PayoutOddsItem In Me
            ' Items are dropped if they start before StartTime, are "OTB", have no valid win
            ' expectation, or fall below the minimum.
            If Item.DateAndTime < StartTime Then Continue For
            If Item.Status = "OTB" OrElse Not Item.WinExpect_IsValid OrElse Item.WinExpect < MinWinExpect_Sgl Then Continue For
            If vProvince = "Ontario" AndAlso vLotteryType = "Proline" _
                AndAlso My.Settings.GplExcludeWeakPluses Then
                ' An item with "+" is dropped when its "+"-replaced-by-space form, for example
                ' "A+B" becoming "A B", is already in the list with a win expectation at least as
                ' high. Only items reached earlier in iteration are compared.
                If Item.Description.Contains("+") Then
                    Dim NewIndex As String = Item.Description.Replace("+", " ")
                    If PlayList.Contains(NewIndex) Then
                        Dim PayoutItem = CType(PlayList.Item(NewIndex), PayoutOddsItem)
                        If PayoutItem.WinExpect >= Item.WinExpect Then Continue For
                    End If
                End If
            End If
            ' When the setting is on, Hks and Bbh items whose description contains "-" are left
            ' out.
            If (Item.Sport = "Hks" Or Item.Sport = "Bbh") _
                AndAlso Item.Description.Contains("-") _
                AndAlso My.Settings.GplExcludeTeamPlayer Then
                Continue For
            End If
            ' The Collection key is the item's Description, which is unique in this list, so this
            ' Add cannot meet a duplicate key.
            PlayList.Add(Item, Item.Description, Nothing, Nothing)
        Next
        Return PlayList
    End Function

End Class ' SingleTab 
