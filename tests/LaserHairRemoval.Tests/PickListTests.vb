' The entry row's pick lists of treatment areas and side effects.
Public Class PickListTests
    <Fact>
    Public Sub TheHandlerReturnsTheMatchingEntriesWithTheirCodesAndNoneForNoMatch()
        Dim client As New PageClient
        ' The term ARM matches regardless of case, and entries come sorted by name rather than
        ' code, as GetMasterList orders them; codes are serialised as JSON numbers.
        Assert.Equal("[{""label"":""Forearms"",""value"":""Forearms"",""code"":6},{""label"":""Full Arms"",""value"":""Full Arms"",""code"":7},{""label"":""Underarms"",""value"":""Underarms"",""code"":5}]",
                     client.Get(PageClient.Site & "/EMR/MasterList.ashx?list=TreatmentArea&term=ARM"))
        Assert.Equal("[{""label"":""Blistering"",""value"":""Blistering"",""code"":5}]", client.Get(PageClient.Site & "/EMR/MasterList.ashx?list=SideEffect&term=blist"))
        ' A term that matches nothing yields an empty array, not an error.
        Assert.Equal("[]", client.Get(PageClient.Site & "/EMR/MasterList.ashx?list=SideEffect&term=zzz"))
    End Sub
End Class
