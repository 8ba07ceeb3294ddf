Imports Radio_Reference

''' <summary>
''' Opens three feeds, then checks which panels Remove Feed closes, that a removal lasts through
''' restarts, and the advertisement's close button.
''' </summary>
Public Class RemoveFeedTests
    Inherits ProgramTest

    ''' <summary>
    ''' Adds IDs 1001 to 1003 and waits for their pages before showing Remove Feed, so each test
    ''' starts from three loaded panels.
    ''' </summary>
    Private Function OpenThree() As RadioReference_Main
        Dim main = Start()
        For Each id In {"1001", "1002", "1003"}
            AddFeed(main, id)
        Next
        ShowRemoveFeed(main)
        Return main
    End Function

    ''' <summary>Opens Remove Feed once every panel's page has loaded, which Remove needs to find it.</summary>
    Private Shared Sub ShowRemoveFeed(ByVal main As RadioReference_Main)
        ' Each panel must hold exactly one WebBrowser, or Single fails; the wait ends once every
        ' browser's Url has been set by a finished navigation.
        WaitFor(Function() Panels(main).All(Function(p) p.Controls.OfType(Of WebBrowser)().Single().Url IsNot Nothing))
        main.RemoveFeedToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub RemoveClosesTheCheckedFeedsForGood()
        OnUi(Sub()
                 Dim main = OpenThree()
                 main.Remove_Feed_Checklistbox.SetItemChecked(0, True)
                 main.Remove_Feed_Checklistbox.SetItemChecked(2, True)
                 ' Checking items 0 and 2 removes the first and third feeds, leaving Lakeside with
                 ' one Panel named SP1S, and the Remove Feed box hides.
                 main.Remove_Feed_Remove_Button.PerformClick()
                 Assert.Equal({"Lakeside County Sheriff"}, Panels(main).Select(Function(p) p.Text))
                 Assert.Equal({"SP1S"}, main.Panel1.Controls.OfType(Of Panel)().Select(Function(p) p.Name))
                 Assert.Equal({"Lakeside County Sheriff"}, main.Remove_Feed_Checklistbox.Items.Cast(Of String)())
                 Assert.False(main.Remove_Feed_Groupbox.Visible)
                 main = Restart(main)
                 Assert.Equal({"Lakeside County Sheriff"}, Panels(main).Select(Function(p) p.Text))
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllAndNoneCheckEveryFeedAndRemovingNoneDoesNothing()
        OnUi(Sub()
                 Dim main = OpenThree()
                 main.Remove_Feed_Select_All_Button.PerformClick()
                 Assert.Equal(3, main.Remove_Feed_Checklistbox.CheckedItems.Count)
                 main.Remove_Feed_Select_None_Button.PerformClick()
                 Assert.Equal(0, main.Remove_Feed_Checklistbox.CheckedItems.Count)
                 ' With nothing checked, Remove closes no panel and the box stays open.
                 main.Remove_Feed_Remove_Button.PerformClick()
                 Assert.Equal(3, Panels(main).Count)
                 Assert.True(main.Remove_Feed_Groupbox.Visible)
                 ' Removing every feed sticks: none opens at the next start.
                 main = Restart(main)
                 Assert.Equal(3, Panels(main).Count)
                 ShowRemoveFeed(main)
                 main.Remove_Feed_Select_All_Button.PerformClick()
                 ' Removing all three leaves no panels, and the next start restores that empty
                 ' set.
                 main.Remove_Feed_Remove_Button.PerformClick()
                 Assert.Empty(Panels(main))
                 main = Restart(main)
                 Assert.Empty(Panels(main))
             End Sub)
    End Sub

    <Fact>
    Public Sub TheAdvertisementClosesOnceItsPageHasLoaded()
        OnUi(Sub()
                 Dim main = Start()
                 ' Button1 is enabled only after the advertisement's page has loaded, so the wait
                 ' comes before the click that hides GroupBox1.
                 WaitFor(Function() main.Button1.Enabled)
                 main.Button1.PerformClick()
                 Assert.False(main.GroupBox1.Visible)
             End Sub)
    End Sub
End Class
