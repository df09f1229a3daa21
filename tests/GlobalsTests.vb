Imports GlobalConstantsNamespace
Imports GlobalVariablesNamespace
Imports Xunit

' One class: the modules' shared state (CHAR_160 and the event's handlers) keeps these tests serial.
Public Class GlobalsTests
    Private ReadOnly notices As New List(Of (String, Object))

    ''' <summary>
    ''' xUnit builds a new instance per test, so each test's notices list starts empty.
    ''' </summary>
    Public Sub New()
        SubscribeToPropertyChanged(Sub(name, value) notices.Add((name, value)))
    End Sub

    <Fact>
    Public Sub MarketplaceAddressHasNoTrailingSlash()
        Assert.False(AV_TEMPLATE.EndsWith("/"))
    End Sub

    <Fact>
    Public Sub NewValueIsToldOnceAndTheSameValueNotAtAll()
        Assert.Equal(ChrW(160), CHAR_160(0))
        Dim newValue = CHAR_160 & "x"
        CHAR_160 = newValue
        ' Assigning the same value again must add no notice, leaving exactly one entry.
        CHAR_160 = newValue
        Assert.Equal({("CHAR_160", CObj(newValue))}, notices)
    End Sub

    <Fact>
    Public Sub SetIfChangedStoresOnlyADifferentValue()
        Dim field As String = Nothing
        ' Nothing over Nothing counts as unchanged; the field is passed by reference so
        ' SetIfChanged can store into it.
        Assert.False(SetIfChanged(Nothing, field))
        Assert.True(SetIfChanged("a", field))
        Assert.Equal("a", field)
        Assert.False(SetIfChanged("a", field))
        ' Clearing to Nothing is a change.
        Assert.True(SetIfChanged(Nothing, field))
        Assert.Null(field)
    End Sub

    <Fact>
    Public Sub ForcedNoticeTellsTheCurrentValueForAnExactPropertyName()
        ' Names match case-sensitively and unknown names are ignored, so only the exact name
        ' yields a notice.
        ForceNotifyPropertyChanged("char_160")
        ForceNotifyPropertyChanged("NoSuchProperty")
        ForceNotifyPropertyChanged("CHAR_160")
        Assert.Equal({("CHAR_160", CObj(CHAR_160))}, notices)
    End Sub
End Class
