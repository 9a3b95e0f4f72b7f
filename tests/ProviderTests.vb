''' <summary>
''' The provider catalogue, the code lists and progress reporting (no server needed).
''' </summary>
Public Class ProviderTests
    <Fact>
    Public Sub GetWebProviderGivesEachTypeItsClass()
        ' The map covers the seven provider types; the loop below looks up every enum value in it,
        ' so a new enum member without an entry here fails with KeyNotFoundException.
        Dim expected As New Dictionary(Of clsWebProvider.enumProviderType, Type) From {
            {clsWebProvider.enumProviderType.Storet, GetType(clsStoret)}, {clsWebProvider.enumProviderType.NwisQW, GetType(clsNwisQw)},
            {clsWebProvider.enumProviderType.NwisDV, GetType(clsNwisDv)}, {clsWebProvider.enumProviderType.NwisIV, GetType(clsNwisIV)},
            {clsWebProvider.enumProviderType.Ncdc, GetType(clsNcdc)}, {clsWebProvider.enumProviderType.Cuahsi, GetType(clsCuahsi)},
            {clsWebProvider.enumProviderType.GaIcis, GetType(clsIcis)}}
        For Each t As clsWebProvider.enumProviderType In [Enum].GetValues(GetType(clsWebProvider.enumProviderType))
            Dim P As clsWebProvider = clsWebProvider.GetWebProvider(t)
            ' IsType needs the exact class, so a subclass returned by GetWebProvider would fail.
            Assert.IsType(expected(t), P)
            Assert.Equal(t, P.ProviderType)
            Assert.False(String.IsNullOrEmpty(P.Description))
            Assert.False(String.IsNullOrEmpty(P.URL))
        Next
    End Sub

    <Fact>
    Public Sub NcdcInitializeTurnsNamesIntoCodes()
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.Ncdc)
        P.Initialize(#1/1/2020#, #2/1/2020#, clsWebProvider.enumNCDCDataType.Daily, "Canada", "Georgia", Nothing, Nothing, Nothing, Nothing)
        Assert.Equal("CA", P.SelectedCountryAbbrev)
        Assert.Equal("GA", P.SelectedStateAbbrev)
        ' A country name missing from the code list makes Initialize throw, not leave the
        ' abbreviation empty.
        Assert.Throws(Of KeyNotFoundException)(Sub() P.Initialize(#1/1/2020#, #2/1/2020#, clsWebProvider.enumNCDCDataType.Daily, "Atlantis", "Georgia", Nothing, Nothing, Nothing, Nothing))
        Assert.Equal("US", clsWebProvider.GetCountryCodes()("UNITED STATES"))
        Assert.Equal("DC", clsWebProvider.GetStateCodes()("District of Columbia"))
    End Sub

    <Fact>
    Public Sub InitializeLooksUpCodesForNcdcOnly()
        Dim P As clsWebProvider = clsWebProvider.GetWebProvider(clsWebProvider.enumProviderType.NwisDV)
        ' The same unknown names pass without error here because this provider is not Ncdc, and no
        ' abbreviation is set.
        P.Initialize(#1/1/2020#, #2/1/2020#, clsWebProvider.enumNCDCDataType.Daily, "Atlantis", "Nowhere", Nothing, Nothing, Nothing, Nothing)
        Assert.Null(P.SelectedCountryAbbrev)
    End Sub

    <Fact>
    Public Sub GetProgressReportsEachUpdateOnce()
        Dim P As New ProgressProbe
        Dim pct As Integer, text As String = ""
        ' Nothing has been reported yet, so there is no update to read.
        Assert.False(P.GetProgress(pct, text))
        Assert.True(P.Report(3, 12, "three"))
        Assert.True(P.GetProgress(pct, text))
        ' 3 of 12 gives 3 * 100 / 12 = 25 percent.
        Assert.Equal(25, pct)
        Assert.Equal("three", text)
        ' The update was taken by the previous read, so reading again finds none.
        Assert.False(P.GetProgress(pct, text))
        P.Cancel()
        ' After Cancel, SetProgress returns False, telling the caller to stop.
        Assert.False(P.Report(1, 0, "cancelled"))
        Assert.True(P.GetProgress(pct, text))
        ' The update is still recorded after Cancel, and with MaxCount 0 it reads as 100 percent.
        Assert.Equal(100, pct)
    End Sub

    ''' <summary>
    ''' Reaches the protected SetProgress as a provider does.
    ''' </summary>
    Private Class ProgressProbe
        Inherits clsNwisDv
        ''' <summary>
        ''' Returns whatever SetProgress returns, so the test can check the stop signal.
        ''' </summary>
        Public Function Report(ByVal Count As Integer, ByVal MaxCount As Integer, ByVal Text As String) As Boolean
            Return SetProgress(Count, MaxCount, Text)
        End Function
    End Class
End Class
