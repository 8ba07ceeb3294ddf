Imports System.Xml
Imports System.IO
Public Class View_Database_Window
    Dim xmlFile As XmlReader
    Dim ds As New DataSet
    Dim search_cache = Nothing
    ''' <summary>
    ''' Closing is cancelled and the form is only hidden, so the same instance keeps its loaded list
    ''' and grid and can be shown again without reading or downloading anything.
    ''' </summary>
    Private Sub View_Database_Window_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub View_Database_Window_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = RadioReference_Main.my_back_color
        Me.Footer.BackColor = RadioReference_Main.my_form_color
        Me.DataGridView1.BackgroundColor = RadioReference_Main.my_back_color
        ' A local copy is kept for 15 days. A file written 20 days ago gives TotalDays 20, so it
        ' is deleted and fetched again. One written 10 days ago is read straight into the grid.
        If My.Computer.FileSystem.FileExists("database.xml") = True Then
            Dim now_date As Date = DateTime.Now
            Dim file_date As Date = My.Computer.FileSystem.GetFileInfo("database.xml").LastWriteTime
            Dim date_diff As System.TimeSpan = now_date.Subtract(file_date)
            If date_diff.TotalDays > 15 Then
                ' Once the stale file is deleted, a failed download leaves no local copy, and the
                ' next Load starts a download again.
                Kill("database.xml")
                ' The suffix marks the download in progress and is removed by RunWorkerCompleted.
                Me.Text = Me.Text & " (Downloading)"
                Download_Thread.RunWorkerAsync()
            Else
                ds.ReadXml("database.xml")
                DataGridView1.DataSource = ds.Tables(0)
            End If
        Else
            Me.Text = Me.Text & " (Downloading)"
            Download_Thread.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Each list bound to the grid is sized to its contents, which Mono's DisplayedCells mode leaves undone.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        DataGridView1.AutoResizeColumns()
    End Sub
    Private Sub Download_Thread_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Download_Thread.DoWork
        Try
            ' The feed is read into the DataSet here, off the UI thread, and its reader closed.
            xmlFile = XmlReader.Create("http://feeds.example/projects/RRMFP/rrlistxml.php", New XmlReaderSettings())
            Using xmlFile
                ds.ReadXml(xmlFile)
            End Using
        Catch ex As Exception
            ' The exception is caught here, so RunWorkerCompleted always runs without an error and
            ' decides success by checking whether any table was read.
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    Private Sub Download_Thread_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Download_Thread.RunWorkerCompleted
        ' A failed download leaves no table: nothing is written or shown, and the next start tries again.
        If ds.Tables.Count > 0 Then
            ' Saving here dates the file for the 15-day check in Load.
            ds.WriteXml("database.xml")
            DataGridView1.DataSource = ds.Tables(0)
        End If
        ' Replacing with Nothing deletes the suffix. It does nothing if the suffix is absent.
        Me.Text = Me.Text.Replace(" (Downloading)", Nothing)
    End Sub

    Private Sub search_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles search_button.Click
        If TextBox1.Text = Nothing Then
            Me.ToolStripStatusLabel1.Text = "Ready!"
            ' No list is kept while it downloads or after its download failed.
            If My.Computer.FileSystem.FileExists("database.xml") = False Then Exit Sub
            ' The grid is unbound before its columns and rows are cleared. The DataSet is cleared
            ' before ReadXml, because reading into existing tables would otherwise add the rows a
            ' second time.
            DataGridView1.DataSource = Nothing
            Me.DataGridView1.Columns.Clear()
            Me.DataGridView1.Rows.Clear()
            ds.Clear()
            ds.ReadXml("database.xml")
            DataGridView1.DataSource = ds.Tables(0)
        Else
            Me.ToolStripStatusLabel1.Text = "Searching..."
            If Search_Processor.IsBusy = False Then
                search_cache = Nothing
                ' The worker gets the text and the rows' IDs and names as they are now, and touches no control.
                Search_Processor.RunWorkerAsync({TextBox1.Text, (From Row As DataGridViewRow In DataGridView1.Rows Select {Row.Cells(0).Value, Row.Cells(1).Value}).ToArray()})
            Else
                MsgBox("I'm already searching!")
            End If
        End If
    End Sub

    Private Sub Search_Processor_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Search_Processor.DoWork
        ' With no rows the cache stays Nothing, and the completed handler reports 0 results.
        If e.Argument(1).Length > 0 Then
            For Each Row In e.Argument(1)
                ' The match is a case-insensitive substring test on the name column, so "fire"
                ' matches a row named "Westfire".
                If Row(1).ToString.ToLower.Contains(e.Argument(0).ToLower) Then
                    ' Each hit adds one "ID,Name" line ended by CRLF. The cache starts as Nothing
                    ' and becomes a string on the first append.
                    search_cache += Row(0) & "," & Row(1) & vbCrLf
                End If
            Next
        End If
    End Sub
    Private Sub Search_Processor_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Search_Processor.RunWorkerCompleted
        ' The grid is rebuilt as two unbound columns, replacing the DataSet binding. The
        ' empty-search path in search_button_Click restores that binding.
        DataGridView1.DataSource = Nothing
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Columns.Clear()
        Dim NumItems As Integer = 0
        If search_cache = Nothing = False Then
            ' The text is split on CR only. Pieces whose field at index 1 is empty, such as the
            ' one after the final CRLF, are skipped below and not counted.
            Dim array() As String = search_cache.ToString.Split(vbCr)
            DataGridView1.Columns.Add("ID", "ID")
            DataGridView1.Columns.Add("Names", "Name")
            For Each line As String In array
                If RadioReference_Main.Get_Field(",", line, 1) = "" = False Then
                    NumItems += 1
                    DataGridView1.Rows.Add(RadioReference_Main.Get_Field(",", line, 0), RadioReference_Main.Get_Field(",", line, 1))
                End If
            Next
        End If
        Me.ToolStripStatusLabel1.Text = NumItems & " Results Found!"
    End Sub

    Private Sub AddServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddServerToolStripMenuItem.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            For Each server As DataGridViewRow In DataGridView1.SelectedRows
                ' A panel is added for each selected row, built from RadioReference_Main.RR
                ' followed by the row's first cell.
                Panel_Controls.Add_Panel(RadioReference_Main.RR & server.Cells(0).Value)
                RadioReference_Main.firstrunlabel.Visible = False
            Next
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Ctrl+A is handled by hand and the key press is suppressed, so the text box beeps no
        ' further.
        If e.Control AndAlso e.KeyCode = Keys.A Then
            TextBox1.SelectAll()
            e.SuppressKeyPress = True
        End If
        ' Enter runs the same path as the search button, so an empty box resets the list.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            search_button.PerformClick()
        End If
    End Sub


    Private Sub AddToBookmarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToBookmarksToolStripMenuItem.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            For Each server As DataGridViewRow In DataGridView1.SelectedRows
                ' Each selected row's ID and name are copied into the main form's bookmark grid.
                ' Its columns are resized once, after the loop.
                RadioReference_Main.Bookmarks_Datagridview.Rows.Add(server.Cells(0).Value, server.Cells(1).Value)
                RadioReference_Main.firstrunlabel.Visible = False
            Next
            RadioReference_Main.Bookmarks_Datagridview.AutoResizeColumns()
        End If
    End Sub

    Private Sub ToolStripStatusLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.Click
        ' This help text covers the behaviours above: narrowing by searching again, resetting with
        ' an empty search, and the 15-day refresh.
        MsgBox(" * Right click to add to bookmarks/player " & vbCrLf & " * You can search a search by searching again " & vbCrLf & " * To reset list, search nothing. " & vbCrLf & " * This list will update every 15 days ")
    End Sub
End Class
