''' <summary>
''' Holds a fixed, keyed set of four province entries that is looked up by each entry's Name string.
''' Each entry carries a short name, a lottery id and point-spread payout tables. ProvinceItem fixes
''' all of its values once, in its constructor, by matching the name it is given; after that its
''' read-only properties only hand those values back. Two properties also take an optional sport
''' code: for the Western entry, "Hky", "Bbl" or "Glf" switch both the payout table and the default
''' payout. Only the Ontario entry has a with-box table.
''' </summary>
Public Class ProvincesClass
    Inherits System.Collections.ObjectModel.KeyedCollection(Of String, ProvinceItem)
    ' -------------------------------------------------------------------------------------------------------
    Public Sub New()
        ' Each item's key comes from GetKeyForItem, so adding a second item with the same Name
        ' would throw an ArgumentException.
        Dim x As New ProvinceItem("Atlantic")
        Me.Add(x)

        x = New ProvinceItem("Ontario")
        Me.Add(x)

        x = New ProvinceItem("Western")
        Me.Add(x)

        x = New ProvinceItem("BritishColumbia")
        Me.Add(x)
    End Sub
    ' -------------------------------------------------------------------------------------------------------
    Protected Overrides Function GetKeyForItem(item As ProvinceItem) As String
        ' Keys use the default string comparer, so lookups are case-sensitive: "ontario" would
        ' raise KeyNotFoundException.
        Return item.Name

    End Function
    ' -------------------------------------------------------------------------------------------------------

End Class
' --------------------------------------------------------------------------------------------------------
Public Class ProvinceItem
    ''' <summary>
    ''' These three fields are set only in the constructor and are never changed afterwards.
    ''' </summary>
    Dim vName As String
    Dim vShortName As String
    Dim vLottoId As String
    '
    Dim AtlPs() As Single = {1.0, 1.25, 2.5, 5.0, 9.0, 16.0, 30.0, 50.0, 90.0, 150.0, 200.0, 400.0, 500.0}
    ''' <summary>
    ''' The properties return these arrays themselves, not copies, so a caller that writes to an
    ''' element changes this item's table for every later read.
    ''' </summary>
    Dim OntPs() As Single = {1.0, 1.25, 2.0, 5.0, 10.0, 20.0, 35.0, 75.0, 150.0, 300.0, 400.0, 600.0, 1000.0}
    Dim OntPs_wBox() As Single = {1.0, 1.0, 2.5, 5.0, 10.0, 17.5, 37.5, 75.0, 150.0, 300.0, 54.55, 84.55, 28.61}
    Dim WestPs() As Single = {1.0, 1.25, 2.5, 5.0, 9.0, 16.0, 30.0, 50.0, 90.0, 150.0, 200.0, 400.0, 500.0}
    Dim WestPs_Hky() As Single = {1.0, 1.25, 2.0, 4.0, 8.0, 15.0, 30.0, 50.0, 90.0, 150.0, 200.0, 400.0, 500.0}
    ''' <summary>
    ''' This table has 10 entries, while the others have 13, so callers should index by the returned
    ''' array's length.
    ''' </summary>
    Dim BcPs() As Single = {1.0, 1.0, 2.0, 4.0, 8.0, 15.0, 25.0, 45.0, 85.0, 130.0}
    '
    Dim sPointSpreadPayouts() As Single
    Dim sDefaultPointSpreadPayout As Single
    '
    Sub New(ProvinceName As String)
        vName = ProvinceName
        Select Case vName
            Case "Ontario"
                vShortName = "Ont"
                vLottoId = "OLG"
                sPointSpreadPayouts = OntPs
                sDefaultPointSpreadPayout = 1.82
            Case "Atlantic"
                vShortName = "Atl"
                vLottoId = "ALC"
                sPointSpreadPayouts = AtlPs
                sDefaultPointSpreadPayout = 1.7
            Case "Western"
                vShortName = "West"
                vLottoId = "WCLC"
                sPointSpreadPayouts = WestPs
                sDefaultPointSpreadPayout = 1.73
            Case "BritishColumbia"
                vShortName = "BC"
                vLottoId = "BC"
                sPointSpreadPayouts = BcPs
                sDefaultPointSpreadPayout = 1.68
            ' An unknown name, such as "Quebec", gets Ontario's short name, id and table but a
            ' default of 1.78 instead of 1.82. Name stays "Quebec", so the Ontario-only and
            ' Western-only branches in the properties never match it.
            Case Else
                vShortName = "Ont"
                vLottoId = "OLG"
                sPointSpreadPayouts = OntPs
                sDefaultPointSpreadPayout = 1.78
        End Select
        '
     End Sub
    '
    ReadOnly Property Name As String
        Get
            Name = vName
        End Get
    End Property
    '
    ReadOnly Property LottoId As String
        Get
            LottoId = vLottoId
        End Get
    End Property
    '
    ReadOnly Property ShortName As String
        Get
            ShortName = vShortName
        End Get
    End Property
    '
    ReadOnly Property PointSpreadPayouts(Optional Sport As String = "") As Single()
        Get
            ' For example, Western with "Hky" returns WestPs_Hky, while Western with "" returns
            ' WestPs. Ontario with "Hky" still returns OntPs, because the sport is checked only
            ' for Western.
            If vName = "Western" AndAlso (Sport = "Hky" Or Sport = "Bbl" Or Sport = "Glf") Then
                PointSpreadPayouts = WestPs_Hky
            Else
                PointSpreadPayouts = sPointSpreadPayouts
            End If
        End Get
    End Property
    '
    ReadOnly Property PointSpreadPayouts_WithBox As Single()
        Get
            If vName = "Ontario" Then
                PointSpreadPayouts_WithBox = OntPs_wBox
            Else
                ' Callers must check for Nothing before indexing.
                PointSpreadPayouts_WithBox = Nothing
            End If
        End Get
    End Property
    '
    ReadOnly Property DefaultPointSpreadPayout(Optional Sport As String = "") As Single
        Get
            ' Uses the same test as PointSpreadPayouts, so the default payout stays paired with
            ' the table chosen for that sport.
            If vName = "Western" AndAlso (Sport = "Hky" Or Sport = "Bbl" Or Sport = "Glf") Then
                DefaultPointSpreadPayout = 1.68
            Else
                DefaultPointSpreadPayout = sDefaultPointSpreadPayout
            End If
        End Get
    End Property

End Class
' -------------------------------------------------------------------------------------------------------
