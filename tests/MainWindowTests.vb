Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Radio_Reference

''' <summary>
''' Covers the main window's bookmarks file, colour option, gold star, about box and exit, and reads
''' the values the program keeps under Key in the registry.
''' </summary>
Public Class MainWindowTests
    Inherits ProgramTest

    ''' <summary>
    ''' Each bookmark row becomes ID,Name, the same form as a line of bookmarks.txt; the grid's
    ''' new-row placeholder is left out.
    ''' </summary>
    Private Shared Function Bookmarks(ByVal main As RadioReference_Main) As IEnumerable(Of String)
        Return main.Bookmarks_Datagridview.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & "," & CStr(r.Cells(1).Value))
    End Function

    <Fact>
    Public Sub BookmarksAreReadAtStartAndWrittenBackAtExit()
        File.WriteAllText("bookmarks.txt", "1001,Springfield Police and Fire" & vbCrLf & "1003,Harbor City Fire Dispatch" & vbCrLf)
        OnUi(Sub()
                 Dim main = Start()
                 main.BookmarksToolStripMenuItem1.PerformClick()
                 Assert.True(main.Bookmarks_Groupbox.Visible)
                 Assert.Equal({"1001,Springfield Police and Fire", "1003,Harbor City Fire Dispatch"}, Bookmarks(main))
                 main.Bookmarks_Datagridview.Rows.Add("1005", "Mountain View EMS")
                 main.Bookmarks_Close_Button.PerformClick()
                 Assert.False(main.Bookmarks_Groupbox.Visible)
                 ' The row added to the grid is written to bookmarks.txt when the window closes,
                 ' so the restart reads it back as a third line.
                 main = Restart(main)
                 Assert.Equal({"1001,Springfield Police and Fire", "1003,Harbor City Fire Dispatch", "1005,Mountain View EMS"}, Bookmarks(main))
             End Sub)
    End Sub

    <Fact>
    Public Sub BookmarkedFeedsOpenAndAnIdThatIsNoNumberIsRefused()
        File.WriteAllText("bookmarks.txt", "1002,Lakeside County Sheriff" & vbCrLf & "1004,Riverside" & vbCrLf & "x7,Bad" & vbCrLf)
        OnUi(Sub()
                 Dim main = Start()
                 ' Rows 0 and 1 hold numeric IDs and open two panels; row 2's x7 is refused with a
                 ' message and opens none.
                 SelectRows(main.Bookmarks_Datagridview, 0, 1)
                 main.Bookmarks_Add_Feed_Button.PerformClick()
                 Assert.Equal({"Lakeside County Sheriff", "Riverside    "}, Panels(main).Select(Function(p) p.Text).OrderBy(Function(t) t))
                 SelectRows(main.Bookmarks_Datagridview, 2)
                 main.Bookmarks_Add_Feed_Button.PerformClick()
                 Assert.Equal({"This is not a valid radio reference ID: x7"}, Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheColourOptionRecoloursEveryPanelAndIsKept()
        OnUi(Sub()
                 Dim main = Start()
                 AddFeed(main, "1001")
                 ' Index 1 turns random colours off: the registry value randcol becomes 0, and
                 ' panels get the fixed colours asserted, which differ between the first and
                 ' second panel.
                 main.Change_Color_Combobox.SelectedIndex = 1
                 Assert.Equal("0", Registry.GetValue(Key, "randcol", Nothing))
                 Assert.Equal(Color.FromArgb(80, 162, 223), Panels(main)(0).BackColor)
                 AddFeed(main, "1002")
                 Assert.Equal(Color.FromArgb(99, 164, 230), Panels(main)(1).BackColor)
                 main = Restart(main)
                 Assert.Equal("Rand Color OFF", main.Change_Color_Combobox.Text)
                 main.Change_Color_Combobox.SelectedIndex = 0
                 AddFeed(main, "1003")
                 For Each panel In Panels(main)
                     Dim c = panel.BackColor
                     ' With random colours on, each panel's weighted sum must fall between 50 and
                     ' 140; the fixed first colour would fail, since (80*299 + 162*587 +
                     ' 223*144)/1000 = 151.126.
                     Assert.InRange((c.R * 299 + c.G * 587 + c.B * 144) / 1000, 50, 140)
                 Next
                 Assert.Equal(3, Panels(main).Select(Function(p) p.BackColor).Distinct().Count())
                 Assert.Equal("Rand Color ON", Restart(main).Change_Color_Combobox.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnAFeedEarnsTheGoldStarOnce()
        OnUi(Sub()
                 Dim main = Start()
                 Assert.False(main.gold_star.Visible)
                 AddFeed(main, "1001")
                 ' OnClick is protected, so it is called by reflection to raise the panel's Click
                 ' event as a user's click would.
                 Dim click = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                 click.Invoke(Panels(main)(0), {EventArgs.Empty})
                 Assert.True(main.gold_star.Visible)
                 click.Invoke(Panels(main)(0), {EventArgs.Empty})
                 main = Restart(main)
                 Assert.True(main.gold_star.Visible)
                 click.Invoke(Panels(main)(0), {EventArgs.Empty})
                 main.gold_star.PerformClick()
                 ' Only one You Are Awesome! is recorded across three clicks, one of them after a
                 ' restart, so the star is earned once and is visible again at the next start.
                 Assert.Equal({"You Are Awesome!", "This is the Gold Star of Honor!"}, Messages)
                 Assert.Equal("100%", Registry.GetValue(Key, "Awesomeness", Nothing))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAuthor()
        OnUi(Sub()
                 Start().About_Menu_Button.PerformClick()
                 Assert.Equal({"Programmed by Sam Example (2013) @samexample"}, Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitSavesAndClosesAndTheWindowNeverGrowsPast472()
        OnUi(Sub()
                 Dim main = Start()
                 ' Asking for 600 reads back as 472, so the window's height is capped at that
                 ' value.
                 main.Height = 600
                 Assert.Equal(472, main.Height)
                 AddFeed(main, "1005")
                 main.Bookmarks_Datagridview.Rows.Add("1005", "Mountain View EMS")
                 main.Exit_Menu_Button.PerformClick()
                 Assert.True(main.IsDisposed)
             End Sub)
        ' These asserts run after OnUi, once the window is disposed. The file holds the added
        ' bookmark followed by a line with only a comma, and URLs holds a line break followed by
        ' the open feed's page address.
        Assert.Equal("1005,Mountain View EMS" & vbCrLf & "," & vbCrLf, File.ReadAllText("bookmarks.txt"))
        Assert.Equal(vbCrLf & "http://www.radioreference.com/apps/audio/?action=wp&feedId=1005", Registry.GetValue(Key, "URLs", Nothing))
    End Sub
End Class
