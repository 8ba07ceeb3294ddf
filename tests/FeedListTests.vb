Imports System.IO
Imports Radio_Reference

''' <summary>
''' Runs the feed-list window from the main window's menu against five served feeds. It checks the
''' download and its database.xml copy, the 15-day refresh, a failed download, search, selection and
''' help.
''' </summary>
Public Class FeedListTests
    Inherits ProgramTest

    ''' <summary>
    ''' Takes the window from the My.Forms default instance after the click, then waits until its
    ''' title drops Downloading and its grid has a row, so a list that never loads times out here;
    ''' the failure test waits on the title alone.
    ''' </summary>
    Private Shared Function OpenList(ByVal main As RadioReference_Main) As View_Database_Window
        main.View_Database_Menu_Button.PerformClick()
        Dim list = Radio_Reference.My.MyProject.Forms.View_Database_Window
        WaitFor(Function() Not list.Text.Contains("Downloading") AndAlso list.DataGridView1.Rows.Count > 0)
        Return list
    End Function

    ''' <summary>
    ''' Column 1 holds the feed name and column 0 the ID, as the checks on 1001 and 1003 show.
    ''' </summary>
    Private Shared Function Names(ByVal list As View_Database_Window) As String()
        Return list.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
    End Function

    ''' <summary>Fails where a cell's text is wider than its column, which Mono shows as "...".</summary>
    Private Shared Sub AssertColumnsFitContents(ByVal grid As DataGridView)
        For Each row As DataGridViewRow In grid.Rows
            For Each cell As DataGridViewCell In row.Cells
                ' The cell's own formatted text is the failure message, so a failing assert names
                ' the cell whose text was cut.
                Assert.True(cell.OwningColumn.Width >= TextRenderer.MeasureText(CStr(cell.FormattedValue), cell.InheritedStyle.Font).Width, CStr(cell.FormattedValue))
            Next
        Next
    End Sub

    Private Shared Sub Search(ByVal list As View_Database_Window, ByVal text As String)
        list.TextBox1.Text = text
        ' Clearing the label first stops the previous search's Results Found! text from ending the
        ' wait, and waiting until Search_Processor is no longer busy makes sure the grid has been
        ' refilled.
        list.ToolStripStatusLabel1.Text = ""
        list.search_button.PerformClick()
        WaitFor(Function() list.ToolStripStatusLabel1.Text.EndsWith("!") AndAlso Not list.Search_Processor.IsBusy)
    End Sub

    <Fact>
    Public Sub TheListIsDownloadedOnceAndKeptForFifteenDays()
        OnUi(Sub()
                 Dim list = OpenList(Start())
                 Assert.Equal("Radio Reference Channel List", list.Text)
                 Assert.Equal(5, list.DataGridView1.Rows.Count)
                 Assert.Equal("1001", list.DataGridView1.Rows(0).Cells(0).Value)
                 AssertColumnsFitContents(list.DataGridView1)
                 ' The first open saves the download as database.xml in the test's working folder.
                 Assert.Contains("Mountain View EMS", File.ReadAllText("database.xml"))
                 ' A later start reads database.xml, and downloads it again once it is over 15 days old.
                 File.WriteAllText("database.xml", "<feeds><feed><id>7</id><name>Kept from an earlier download</name></feed></feeds>")
                 ' After the restart the program must read the hand-written file and not the
                 ' server, so its one feed is the only row.
                 Dim main = Restart(Radio_Reference.My.MyProject.Forms.RadioReference_Main)
                 list = OpenList(main)
                 Assert.Equal({"Kept from an earlier download"}, Names(list))
                 AssertColumnsFitContents(list.DataGridView1)
                 ' Back-dating the file by 16 days puts it past 15, so the next start downloads
                 ' all five feeds again and rewrites the file, leaving a write time within the
                 ' last day.
                 File.SetLastWriteTime("database.xml", DateTime.Now.AddDays(-16))
                 main = Restart(main)
                 Assert.Equal(5, OpenList(main).DataGridView1.Rows.Count)
                 Assert.True(File.GetLastWriteTime("database.xml") > DateTime.Now.AddDays(-1))
             End Sub)
    End Sub

    <Fact>
    Public Sub AFailedDownloadIsShownKeepsNoListAndIsTriedAgainAtTheNextStart()
        OnUi(Sub()
                 Dim online = Net.WebRequest.DefaultWebProxy
                 ' Nothing listens on loopback port 1, so the download fails and exactly one error
                 ' box is recorded; the old proxy is put back before the restart, which then
                 ' downloads normally.
                 Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
                 Dim main = Start()
                 main.View_Database_Menu_Button.PerformClick()
                 Dim list = Radio_Reference.My.MyProject.Forms.View_Database_Window
                 WaitFor(Function() Not list.Text.Contains("Downloading"))
                 Assert.StartsWith("Error: ", Assert.Single(Messages))
                 Search(list, "")
                 ' After a failed download even an empty search leaves the grid empty, and no
                 ' database.xml is kept.
                 Assert.Equal(0, list.DataGridView1.Rows.Count)
                 Assert.False(File.Exists("database.xml"))
                 Net.WebRequest.DefaultWebProxy = online
                 Assert.Equal(5, OpenList(Restart(main)).DataGridView1.Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchNarrowsTheListAndAnEmptySearchShowsItAll()
        OnUi(Sub()
                 Dim list = OpenList(Start())
                 Search(list, "")
                 Assert.Equal(5, list.DataGridView1.Rows.Count)
                 ' Matching ignores case, and the matches keep the list order that the empty
                 ' search shows in full.
                 Search(list, "FIRE")
                 Assert.Equal({"Springfield Police and Fire", "Harbor City Fire Dispatch"}, Names(list))
                 Assert.Equal("2 Results Found!", list.ToolStripStatusLabel1.Text)
                 Search(list, "police")
                 Assert.Equal({"Springfield Police and Fire"}, Names(list))
                 Search(list, "")
                 Assert.Equal({"Springfield Police and Fire", "Lakeside County Sheriff", "Harbor City Fire Dispatch", "Riverside Scanner Live Audio Feed", "Mountain View EMS"}, Names(list))
                 AssertColumnsFitContents(list.DataGridView1)
                 Search(list, "nothing like it")
                 Assert.Empty(Names(list))
                 Assert.Equal("0 Results Found!", list.ToolStripStatusLabel1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectedFeedsOpenAsPanelsOrGoToTheBookmarks()
        OnUi(Sub()
                 Dim main = Start()
                 Dim list = OpenList(main)
                 ' Only the selected row, ID 1003, reaches the main window's bookmarks, not
                 ' counting the grid's new-row placeholder.
                 SelectRows(list.DataGridView1, 2)
                 list.AddToBookmarksToolStripMenuItem.PerformClick()
                 Dim marks = main.Bookmarks_Datagridview.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow)
                 Assert.Equal({"1003"}, marks.Select(Function(r) CStr(r.Cells(0).Value)))
                 AssertColumnsFitContents(main.Bookmarks_Datagridview)
                 SelectRows(list.DataGridView1, 1, 4)
                 list.AddServerToolStripMenuItem.PerformClick()
                 ' Rows 1 and 4 open two panels; the names are sorted because panel order is not
                 ' under test.
                 Assert.Equal({"Lakeside County Sheriff", "Mountain View EMS"}, Panels(main).Select(Function(p) p.Text).OrderBy(Function(t) t))
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsTheTipsAndClosingOnlyHidesTheWindow()
        OnUi(Sub()
                 Dim main = Start()
                 Dim list = OpenList(main)
                 list.ToolStripStatusLabel3.PerformClick()
                 ' The help text arrives in a message box that the ProgramTest timer answers, so
                 ' the test waits until the text is recorded.
                 WaitFor(Function() Messages.Count = 1)
                 Assert.Contains("* This list will update every 15 days", Messages(0))
                 ' Close only hides the window: reopening it gives back the same undisposed form
                 ' with its five rows.
                 list.Close()
                 Assert.False(list.Visible)
                 Assert.False(list.IsDisposed)
                 Assert.Same(list, OpenList(main))
                 Assert.True(list.Visible)
                 Assert.Equal(5, list.DataGridView1.Rows.Count)
             End Sub)
    End Sub
End Class
