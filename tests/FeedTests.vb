Imports Radio_Reference

''' <summary>
''' Adds feeds by ID through the Add Feed box, then checks the panel titles, the Remove Feed list
''' and the message texts the program shows.
''' </summary>
Public Class FeedTests
    Inherits ProgramTest

    <Fact>
    Public Sub AddFeedOpensAPanelTitledWithTheFeedsName()
        OnUi(Sub()
                 Dim main = Start()
                 AddFeed(main, "1001")
                 Assert.Equal({"Springfield Police and Fire"}, Panels(main).Select(Function(p) p.Text))
                 Assert.Equal({"Springfield Police and Fire"}, main.Remove_Feed_Checklistbox.Items.Cast(Of String)())
                 Assert.False(main.Add_Feed_Groupbox.Visible)
                 Assert.Empty(Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddFeedRefusesBadUnknownAndOpenIds()
        OnUi(Sub()
                 Dim main = Start()
                 AddFeed(main, "10x1")
                 AddFeed(main, "9999")
                 AddFeed(main, "1004")
                 AddFeed(main, "1004")
                 ' An ID containing a letter, an ID missing from the served list, and a second add
                 ' of an open feed each give one message, and only the first 1004 opens a panel.
                 Assert.Equal({"This is not a valid radio reference ID: 10x1", "This feed does not exist ID: 9999", "You already have this feed open!"}, Messages)
                 ' The words Live, Scanner, Audio and Feed are taken out of the page's title.
                 Assert.Equal({"Riverside    "}, Panels(main).Select(Function(p) p.Text))
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenFeedsAreSavedAtExitAndReopened()
        OnUi(Sub()
                 Dim main = Start()
                 AddFeed(main, "1002")
                 AddFeed(main, "1003")
                 ' Feeds still open at exit are opened again after Restart, in the order they were
                 ' added, and the first-run label stays hidden.
                 main = Restart(main)
                 Assert.Equal({"Lakeside County Sheriff", "Harbor City Fire Dispatch"}, Panels(main).Select(Function(p) p.Text))
                 Assert.False(main.firstrunlabel.Visible)
             End Sub)
    End Sub
End Class
