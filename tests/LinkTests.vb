''' <summary>
''' Checks that discovering the radio and then reading it fills the Manager's version, model, ID and
''' first channel's receive frequency without logging an error.
''' </summary>
Public Class LinkTests

    <Fact>
    Public Sub DiscoverThenReadFillsTheTabs()
        Connect()
        Assert.Equal("B18", Act(Function() Main.VersionBox.Text))
        Assert.Equal("RV-M7-GX", Act(Function() Main.ModelNumBox.Text))
        ' Settle then waits until the read's queued commands have emptied the queue and
        ' CurrentOperation is back to 0.
        Act(Sub() Main.ReadButton.PerformClick())
        Settle()
        Assert.Equal("", ErrorLog)
        Assert.True(Successful)
        Assert.Equal("0001", Act(Function() Main.MyIDBox.Text))
        Assert.Equal("450.1250", Act(Function() Main.FreqTree.Nodes(0).Nodes(0).Text))
    End Sub

End Class
