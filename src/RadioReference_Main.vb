Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Main window of the feed player: it checks for updates at start, restores saved feeds and
''' bookmarks, and handles adding, removing and recoloring feed panels. Feed entries are tracked in
''' Panel_Controls.Checklistbox_list as "title^id" lines and their URLs in Panel_Controls.URL_List.
''' </summary>
Public Class RadioReference_Main
    ''' <summary>
    ''' Compared as plain text with the server reply in Auto_update and shown in the version menu
    ''' item.
    ''' </summary>
    Dim Version = "1.0.0.7"
    ''' <summary>
    ''' Holds only the file name, so every rename, delete and download that uses it resolves against
    ''' the current working directory.
    ''' </summary>
    Dim executable = Path.GetFileName(Application.ExecutablePath)
    Public my_form_color = Color.FromArgb(99, 164, 230)
    Public my_back_color = Color.FromArgb(160, 210, 255)
    ''' <summary>
    ''' Feed ids are appended to this prefix. Load strips it before adding it back, so a saved full
    ''' URL and a bare id both end up with exactly one prefix.
    ''' </summary>
    Public RR = "http://www.radioreference.com/apps/audio/?action=wp&feedId="
    ''' <summary>
    ''' 1 gives each feed panel a random color and 0 a fixed blue; the value is kept in the
    ''' "randcol" setting.
    ''' </summary>
    Public Rand_Colors = 1
    Public Sub Auto_update()
        Dim vers = Web_Request("http://cad.samexample.example/projects/RRMFP/update.php")
        ' Any reply that differs from Version triggers the prompt, not only a higher one. An empty
        ' reply skips it.
        If (vers = Version) = False AndAlso vers <> "" Then
            Dim result As DialogResult = MessageBox.Show("An Update is recommend, version: " + vers, "Update was been found!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                Try
                    ' The form stays disabled while the executable is swapped and is re-enabled
                    ' only if a revert succeeds.
                    Me.Enabled = False
                    Text = "Updating..."
                    If My.Computer.FileSystem.FileExists(executable & ".old") Then
                        Kill(executable & ".old")
                    End If
                    ' The running file is renamed rather than deleted, so the new download can
                    ' take its name and the .old copy remains as the revert source.
                    My.Computer.FileSystem.RenameFile(executable, executable & ".old")
                    If My.Computer.FileSystem.FileExists(executable) Then
                        Kill(executable)
                    End If
                    My.Computer.Network.DownloadFile("http://cad.samexample.example/projects/RRMFP/update.exe", executable)
                    ' The relaunch is left to the Close_Form timer, so it runs after this handler
                    ' and the rest of Load have returned.
                    Close_Form.Start()
                Catch ex As Exception
                    ' The revert drops any partly downloaded file and renames the backup back. The
                    ' success message is shown even when no backup existed.
                    Try
                        MsgBox("An error occured while updating! Attempting to revert")
                        If My.Computer.FileSystem.FileExists(executable & ".old") Then
                            If My.Computer.FileSystem.FileExists(executable) Then
                                Kill(executable)
                            End If
                            My.Computer.FileSystem.RenameFile(executable & ".old", executable)
                        End If
                        MsgBox("Update Successfully Reverted.")
                        Me.Enabled = True
                    Catch er As Exception
                        ' If the revert itself fails, the process ends at once.
                        MsgBox("Failed to revert update :(")
                        End
                    End Try
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts the downloaded executable by name, then ends this process.
    ''' </summary>
    Private Sub Close_Form_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Form.Tick
        Process.Start(executable)
        End
    End Sub

#Region "Form Load/Resize Stuff"
    ''' <summary>
    ''' Bookmarks go to bookmarks.txt and feed URLs to the "URLs" registry value. An error from
    ''' either shows one message, and the form still closes.
    ''' </summary>
    Private Sub RadioReference_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Export_Datagridview(Bookmarks_Datagridview, "bookmarks.txt")
            If Panel_Controls.URL_List IsNot Nothing Then
                Save_Setting("URLs", Panel_Controls.URL_List)
            End If
        Catch ex As Exception
            MsgBox("Error Saving Settings :(", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The same 472-pixel height cap is applied in all three resize events, so a window dragged
    ''' taller snaps back.
    ''' </summary>
    Private Sub RadioReference_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Height > 472 Then Me.Height = 472
    End Sub
    Private Sub RadioReference_Main_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        If Me.Height > 472 Then Me.Height = 472
    End Sub
    Private Sub RadioReference_Main_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If Me.Height > 472 Then Me.Height = 472
    End Sub
    Private Sub RadioReference_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A leftover .old file means the previous run updated itself. The short pause gives that
        ' process time to end before its file is deleted.
        If My.Computer.FileSystem.FileExists(executable & ".old") Then
            Thread.Sleep(200)
            Kill(executable & ".old")
        End If
        ' Runs before the rest of Load. If the update is accepted, loading continues with the form
        ' disabled until the timer relaunches the program.
        Auto_update()
        Bookmarks_Datagridview.DefaultCellStyle.ForeColor = Color.Black
        Bookmarks_Datagridview.RowHeadersDefaultCellStyle.ForeColor = Color.Black
        Bookmarks_Datagridview.ContextMenuStrip = Bookmarks_Menu
        Import_Datagridview(Bookmarks_Datagridview, "bookmarks.txt")
        Me.BackColor = my_back_color
        Main_Menu.BackColor = my_form_color
        Footer_Strip.BackColor = my_form_color
        Panel1.BackColor = my_back_color
        Add_Feed_Groupbox.BackColor = my_form_color
        Remove_Feed_Groupbox.BackColor = my_form_color
        Bookmarks_Groupbox.BackColor = my_form_color
        Version_Menu_Item.Text = Version
        ' The saved list holds one feed URL or id per line. For example, a stored prefix plus
        ' "1234" becomes "1234" after the Replace and is re-prefixed before Add_Panel is called.
        Dim res = Load_Setting("URLs", Nothing)
        If (res = Nothing) = False Then
            For Each elem In res.Split(vbNewLine)
                ' The first-run hint is hidden as soon as the saved setting yields any piece, even
                ' a blank one.
                firstrunlabel.Visible = False
                If (elem = Nothing) = False Then
                    Panel_Controls.Add_Panel(RR & elem.Replace(RR, Nothing))
                End If
            Next
        End If
        ' A stored 1 selects index 0 and any other value selects index 1. Setting SelectedIndex
        ' raises SelectedIndexChanged, which saves the value again and recolors the panels.
        Dim sett = Load_Setting("randcol", 1)
        If sett = 1 Then
            Rand_Colors = 1
            Change_Color_Combobox.SelectedIndex = 0
        Else
            Rand_Colors = 0
            Change_Color_Combobox.SelectedIndex = 1
        End If

        ' This setting is only read here; the star appears only for the exact text "100%".
        If Load_Setting("Awesomeness", "0%") = "100%" Then
            gold_star.Visible = True
        End If

        ' Starts the timer that keeps scrollbars hidden in every feed browser.
        WB_Corruption.Start()
    End Sub
#End Region
#Region "Add/Remove Feed"
    Private Sub Add_Feed_Menu_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Feed_Menu_Button.Click
        firstrunlabel.Visible = False
        Add_Feed_Groupbox.Visible = True
        Add_Feed_Groupbox.BringToFront()
    End Sub
    ''' <summary>
    ''' Ctrl+A selects all text, and Enter acts as the Add button. Suppressing the key press keeps
    ''' either key from reaching the text box.
    ''' </summary>
    Private Sub Add_Feed_Textbox_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Add_Feed_Textbox.KeyDown
        If e.Control = True AndAlso e.KeyCode = Keys.A Then
            Add_Feed_Textbox.SelectAll()
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Add_Feed_Add_Button.PerformClick()
        End If
    End Sub
    Private Sub Add_Feed_Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Feed_Cancel_Button.Click
        Add_Feed_Groupbox.Visible = False
    End Sub
    ''' <summary>
    ''' Only all-digit input is accepted, so "1234" adds a panel and "12a4" shows the error. The
    ''' group box stays open afterward, so more ids can be added.
    ''' </summary>
    Private Sub Add_Feed_Add_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Feed_Add_Button.Click
        If (Am_I_A_Number(Add_Feed_Textbox.Text) = True) Then
            Panel_Controls.Add_Panel(RR & Add_Feed_Textbox.Text)
        Else
            MsgBox("This is not a valid radio reference ID: " + Add_Feed_Textbox.Text)
            Exit Sub
        End If
    End Sub
    Private Sub RemoveFeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFeedToolStripMenuItem.Click
        Remove_Feed_Groupbox.Visible = True
        Remove_Feed_Groupbox.BringToFront()
    End Sub
    Private Sub Remove_Feed_Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove_Feed_Close_Button.Click
        Remove_Feed_Groupbox.Visible = False
    End Sub
    Private Sub Remove_Feed_Select_All_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove_Feed_Select_All_Button.Click
        For i As Integer = 0 To Remove_Feed_Checklistbox.Items.Count - 1
            Remove_Feed_Checklistbox.SetItemChecked(i, True)
        Next
    End Sub
    Private Sub Remove_Feed_Select_None_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove_Feed_Select_None_Button.Click
        For i As Integer = 0 To Remove_Feed_Checklistbox.Items.Count - 1
            Remove_Feed_Checklistbox.SetItemChecked(i, False)
        Next
    End Sub
    ''' <summary>
    ''' Checked titles are joined with "^" and split again, which leaves a trailing empty piece; the
    ''' value="" test skips it. Each title is matched against the first field of every "title^id"
    ''' line, so a title shared by two feeds removes both.
    ''' </summary>
    Private Sub Remove_Feed_Remove_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove_Feed_Remove_Button.Click
        If Remove_Feed_Checklistbox.CheckedItems.Count = 0 Then Exit Sub
        Dim checked_titles = Nothing
        For Each itm In Remove_Feed_Checklistbox.CheckedItems
            checked_titles += itm & "^"
        Next
        checked_titles = checked_titles.Split("^")
        Dim checklist_entries = Panel_Controls.Checklistbox_list.Split(vbCrLf)
        Dim value
        For Each value In checked_titles
            For Each entry In checklist_entries
                If (value = "") = False Then
                    If value = Get_Field("^", entry, 0) Then
                        Dim webb = Find_Webbrowser(Get_Field("^", entry, 1))
                        ' The URL is removed only together with the newline before it, so this
                        ' relies on each URL in URL_List being stored after a newline.
                        Panel_Controls.URL_List = Panel_Controls.URL_List.Replace(vbNewLine + webb.Url.ToString, Nothing)
                        Panel_Controls.Checklistbox_list = Panel_Controls.Checklistbox_list.Replace(value & "^" & Get_Field("^", entry, 1) & vbNewLine, Nothing)
                        Panel_Controls.Remove_Control(Get_Field("^", entry, 1))
                        ' Every checked item leaves the list box on the first match, but
                        ' checked_titles was captured beforehand, so the remaining titles are
                        ' still processed.
                        While Not Remove_Feed_Checklistbox.CheckedItems.Count <= 0
                            Remove_Feed_Checklistbox.Items.Remove(Remove_Feed_Checklistbox.CheckedItems(0))
                        End While
                    End If
                End If
            Next
        Next
        Remove_Feed_Groupbox.Visible = False
    End Sub
#End Region
#Region "Bookmarks"
    ''' <summary>
    ''' The first cell of each selected row is used as the feed id. The loop stops at the first
    ''' invalid id, and feeds added before it stay added.
    ''' </summary>
    Private Sub Bookmarks_Add_Feed_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bookmarks_Add_Feed_Button.Click
        Dim newid = ""
        If Bookmarks_Datagridview.SelectedRows.Count > 0 Then
            For Each rw As DataGridViewRow In Bookmarks_Datagridview.SelectedRows
                newid = rw.Cells(0).Value
                If (Am_I_A_Number(newid) = True) Then
                    Panel_Controls.Add_Panel(RR & newid)
                    firstrunlabel.Visible = False
                Else
                    MsgBox("This is not a valid radio reference ID: " + newid)
                    Exit Sub
                End If
            Next
        End If
    End Sub
    Private Sub BookmarksToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookmarksToolStripMenuItem1.Click
        Bookmarks_Groupbox.Visible = True
    End Sub
    Private Sub Bookmarks_Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bookmarks_Close_Button.Click
        Bookmarks_Groupbox.Visible = False
    End Sub
#End Region
#Region "Menu Buttons"
    Private Sub About_Menu_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About_Menu_Button.Click
        MsgBox("Programmed by Sam Example (2013) @samexample", MsgBoxStyle.Information)
    End Sub
    Private Sub Exit_Menu_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Menu_Button.Click
        Me.Close()
    End Sub
    Private Sub View_Database_Menu_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles View_Database_Menu_Button.Click
        View_Database_Window.Show()
    End Sub
    Private Sub Change_Color_Combobox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Change_Color_Combobox.SelectedIndexChanged
        ' Any entry whose text contains "OFF" turns random colors off; every other entry turns
        ' them on.
        If Change_Color_Combobox.Text.Contains("OFF") Then
            Save_Setting("randcol", 0)
            Rand_Colors = 0
        Else
            Rand_Colors = 1
            Save_Setting("randcol", 1)
        End If
        If Panel_Controls.Checklistbox_list <> Nothing Then
            ' Every existing feed panel is recolored at once: each gets its own random color, or
            ' all get the same fixed blue.
            For Each itm In Panel_Controls.Checklistbox_list.Split(vbCrLf)
                ' Pieces made of a lone LF are skipped so Find_Groupbox is not asked for an empty
                ' id.
                If Not itm = vbLf Then
                    If Rand_Colors = 1 Then
                        Find_Groupbox(itm).BackColor = Panel_Controls.Random_Color()
                    Else
                        Find_Groupbox(itm).BackColor = Color.FromArgb(80, 162, 223)
                    End If
                End If
            Next
        End If
    End Sub
#End Region
#Region "Roots"
    ''' <summary>
    ''' Writes a string value under the program's HKCU key; Load_Setting reads from the same key.
    ''' </summary>
    Public Shared Sub Save_Setting(ByVal key As String, ByVal setting As String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Sam_Example\CAD\RadioReference", key, setting)
    End Sub
    ''' <summary>
    ''' Each row is written as "first,second" plus a newline, and the file is overwritten. An empty
    ''' grid writes nothing, so the previous file stays. A comma inside a cell would shift the
    ''' fields when the file is imported.
    ''' </summary>
    Public Shared Sub Export_Datagridview(ByVal gridview As DataGridView, ByVal path As String)
        Dim writeout As String = Nothing
        Try
            If gridview.Rows.Count > 0 Then
                For Each row As DataGridViewRow In gridview.Rows
                    writeout += row.Cells(0).Value & "," & row.Cells(1).Value & vbNewLine
                Next
                My.Computer.FileSystem.WriteAllText(path, writeout, False)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The last piece of the split is skipped because the trailing newline leaves it empty. Lines
    ''' whose first field is empty or a lone LF are also skipped. A missing or unreadable file
    ''' leaves the grid unchanged without any message.
    ''' </summary>
    Public Shared Sub Import_Datagridview(ByVal gridview As DataGridView, ByVal path As String)
        Try
            Dim out = My.Computer.FileSystem.ReadAllText(path)
            Dim line_index As Integer = 0
            For Each line In out.Split(vbNewLine)
                If Not line_index = out.Split(vbNewLine).Length - 1 Then
                    If Not Get_Field(",", line, 0) = Nothing Then
                        If Not Get_Field(",", line, 0) = vbLf Then
                            gridview.Rows.Add(Get_Field(",", line, 0), Get_Field(",", line, 1))
                        End If
                    End If
                End If
                line_index += 1
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hides the scrollbars of each feed's page on every tick. A browser that is missing or has no
    ''' loaded document throws, and that error is ignored per item so the other feeds are still
    ''' handled.
    ''' </summary>
    Private Sub WB_Corruption_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WB_Corruption.Tick
        If Not Panel_Controls.Checklistbox_list = Nothing Then
            For Each itm In Panel_Controls.Checklistbox_list.Split(vbCrLf)
                Try
                    Dim web = Find_Webbrowser(Get_Field("^", itm, 1))
                    web.Document.Body.Style = "overflow:hidden"
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub

    Private Sub gold_star_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gold_star.Click
        MsgBox("This is the Gold Star of Honor!")
    End Sub

    ''' <summary>
    ''' Waits at most 5 seconds and returns the response body, or Nothing when a WebException
    ''' occurs; other exceptions reach the caller.
    ''' </summary>
    Public Function Web_Request(ByVal URL) As String
        Dim result = Nothing
        Dim request As HttpWebRequest = WebRequest.Create(URL)
        request.Timeout = 5000
        Try
            Using response = request.GetResponse()
                result = New StreamReader(response.GetResponseStream()).ReadToEnd()
            End Using
        Catch ex As WebException
        End Try
        Return result
    End Function

    Public Shared Function Get_Title(ByVal documentText As String) As String
        Try
            Dim title As String = Nothing
            ' With Multiline, <title> must start a line and </title> must end it. Leading spaces
            ' are consumed by \s*, but the greedy group keeps trailing ones, so "<title>  Feed 1
            ' </title>" yields "Feed 1 ".
            Dim titleMatch = Regex.Match(documentText, "^<title>\s*(.*)\s*</title>$", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
            If titleMatch IsNot Match.Empty Then
                title = titleMatch.Groups(1).Value
            End If
            Return title
        Catch ex As Exception
            Return "Unknown Error"
        End Try
    End Function

    ''' <summary>
    ''' All LF characters are removed before the text is split, so pieces left with a stray LF by
    ''' earlier splits still match. For example, ("^", "Fire^123", 1) gives "123". An index past the
    ''' end errors and resumes, so the function returns Nothing.
    ''' </summary>
    Public Shared Function Get_Field(ByVal separator, ByVal text, ByVal number) As String
        On Error Resume Next
        Dim words As String()
        words = Split(text.replace(vbLf, Nothing), separator)
        Return words(number)
    End Function

    ''' <summary>
    ''' Takes a whole "title^id" entry and looks up "P" plus the id in Panel1, so "Fire^123" finds
    ''' the control named "P123".
    ''' </summary>
    Public Shared Function Find_Groupbox(ByVal name As String) As GroupBox
        Return Panel_Controls.FindControl(My.Forms.RadioReference_Main.Panel1, "P" + Get_Field("^", name, 1).Replace(vbLf, ""))
    End Function

    ''' <summary>
    ''' Takes a bare id: it finds the group "P"+id, then the browser "WP"+id inside it.
    ''' </summary>
    Public Shared Function Find_Webbrowser(ByVal name As String) As WebBrowser
        Return Panel_Controls.FindControl(Panel_Controls.FindControl(My.Forms.RadioReference_Main.Panel1, "P" + name), "WP" + name)
    End Function

    ''' <summary>
    ''' Returns Nothing when the file does not exist.
    ''' </summary>
    Public Shared Function Read_File(ByVal path As String)
        If My.Computer.FileSystem.FileExists(path) Then
            Return My.Computer.FileSystem.ReadAllText(path)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Empty text and text with any non-digit are rejected, so "007" passes while "-5" and "1.5"
    ''' fail. There is no length or range limit.
    ''' </summary>
    Public Shared Function Am_I_A_Number(ByVal text As String)
        If text = "" OrElse Regex.IsMatch(text, "[^0-9]") Then
            Return False
        End If
        Return True
    End Function

    Public Shared Function Load_Setting(ByVal key As String, ByVal default_value As String)
        ' Registry.GetValue returns default_value when the value name is absent and Nothing when
        ' the key itself is absent.
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Sam_Example\CAD\RadioReference", key, default_value)
    End Function

    ''' <summary>
    ''' Turns on scrolling for Panel1 and moves its view to 1152 pixels from the top.
    ''' </summary>
    Private Sub Panel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.AutoScroll = True
        Panel1.AutoScrollPosition = New Point(0, 1152)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GroupBox1.Hide()
    End Sub

    ''' <summary>
    ''' Button1 becomes usable only after WebBrowser1 finishes loading a document; pressing it hides
    ''' GroupBox1.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Button1.Enabled = True
    End Sub
#End Region
End Class
