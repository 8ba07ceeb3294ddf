''' <summary>
''' Builds and removes feed panels inside RadioReference_Main.Panel1. Add_Panel normalizes a URL,
''' rejects feeds already open, fetches the page title, then adds a spacer Panel and a GroupBox
''' holding a WebBrowser, all named from the shared Panel_Num counter. Remove_Control later finds
''' those controls by the same name patterns and disposes them. The shared strings URL_List,
''' URL_Database and Checklistbox_list gain one record per added panel. Loading is set to 1 while a
''' page loads and is cleared by the DocumentCompleted handler.
''' </summary>
Public Class Panel_Controls
    Public Shared Loading
    Public Shared URL_List As String
    Public Shared URL_Database As String
    Public Shared Checklistbox_list As String
    ''' <summary>
    ''' Suffixes every control name and record for one panel; it only increases, so an ID is not
    ''' reused after removal.
    ''' </summary>
    Public Shared Panel_Num As Integer = 0
    Private Shared WithEvents Webbrowser As WebBrowser
    Private Shared WithEvents groupbox As New GroupBox
    ''' <summary>
    ''' Mod keeps the seed below Integer.MaxValue, so it fits the Integer seed that Random takes.
    ''' </summary>
    Private Shared Random_Generator As New System.Random(DateTime.Now.Ticks * 5 Mod Integer.MaxValue)
    Private Shared You_Are_Awesome = 0
    ''' <summary>
    ''' Remove_Control proceeds only when this is not 1, and FindControl resets it to 0 on each
    ''' call.
    ''' </summary>
    Private Shared Failed = 0
    Sub New()
    End Sub
    Public Shared Sub Webbrowser_Document_Completed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Loading = 0
    End Sub
    Public Shared Sub Groupbox_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The saved setting works as a one-time flag: once "100%" is stored, later clicks show
        ' nothing.
        If (RadioReference_Main.Load_Setting("Awesomeness", "0%") = "100%") = False Then
            MsgBox(" You Are Awesome! ")
            RadioReference_Main.Save_Setting("Awesomeness", "100%")
            RadioReference_Main.gold_star.Visible = True
        End If
    End Sub
    Public Shared Function Random_Color() As System.Drawing.Color
        Do
            Dim R As Integer = Random_Generator.Next(0, 255)
            Dim G As Integer = Random_Generator.Next(0, 255)
            Dim B As Integer = Random_Generator.Next(0, 255)
            ' Weighted brightness, e.g. R=200, G=100, B=50 gives (59800+58700+7200)/1000 = 125.7,
            ' inside 50..140, so that color is returned.
            Dim Light As Double = (R * 299 + G * 587 + B * 144) / 1000
            ' Colors above 140 or below 50 fall through the empty branches and the loop draws
            ' again, so only mid-range colors come back under the white group box text.
            If Light > 140 Then
            ElseIf Light < 50 Then
            Else
                Return System.Drawing.Color.FromArgb(R, G, B) 'Return the random color we created
            End If
        Loop
    End Function
    Public Shared Sub Add_Panel(ByVal URL As String)
        ' Line breaks are stripped so the URL can be compared with the CRLF-separated entries in
        ' URL_List.
        URL = URL.Replace(vbLf, Nothing).Replace(vbCrLf, Nothing).Replace(vbCr, Nothing)
        If URL = Nothing Then Exit Sub
        If URL = RadioReference_Main.RR Then MsgBox("This error is not suppose to ever occur, report it but it shouldn't be a problem.") : Exit Sub
        ' The duplicate check runs only once Checklistbox_list has content, comparing
        ' Get_Field("=", ..., 2) of the new URL with that of each stored URL.
        If Checklistbox_list = Nothing = False Then
            For Each line As String In URL_List.Split(vbCrLf)
                If RadioReference_Main.Get_Field("=", URL, 2) = RadioReference_Main.Get_Field("=", line, 2) Then
                    MsgBox("You already have this feed open!") : Exit Sub
                End If
            Next line
        End If
        ' A panel still loading causes a single 100 ms wait; the wait is not repeated.
        If Loading = 1 Then
            System.Threading.Thread.Sleep(100)
        End If
        Loading = 1
        If URL.Contains("www.") = False Then
            URL = "www." & URL.Replace("http://", Nothing)
            If URL.Contains("http://") = False Then
                URL = "http://" & URL
            End If
        End If
        Dim WebTitle As String = RadioReference_Main.Get_Title(RadioReference_Main.Web_Request(URL))
        ' A page with exactly this title counts as a missing feed; Loading is cleared here because
        ' no browser is created to clear it.
        If WebTitle = "Live Scanner Audio Feed" Then MsgBox("This feed does not exist ID: " & URL.Replace(RadioReference_Main.RR, Nothing), MsgBoxStyle.Information) : Loading = 0 : Exit Sub
        ' Site words are removed in both cases so the group box and checklist show a short feed
        ' name, and " ," left behind is tidied to ",".
        If WebTitle = "" = False Then WebTitle = WebTitle.Replace("Live", Nothing).Replace("live", Nothing).Replace("scanner", Nothing).Replace("Scanner", Nothing).Replace("Feed", Nothing).Replace("feed", Nothing).Replace("audio", Nothing).Replace("Audio", Nothing).Replace("radio", Nothing).Replace("Radio", Nothing).Replace("reference", Nothing).Replace("Reference", Nothing).Replace(".com", Nothing).Replace(" ,", ",")

        Dim Panel As New Panel
        Panel.Dock = DockStyle.Left
        Panel.Size = New Size(8, 5)
        Panel.BackColor = RadioReference_Main.my_back_color
        groupbox = New GroupBox
        groupbox.Dock = DockStyle.Left
        groupbox.Size = New Size(360, 340)
        RadioReference_Main.Remove_Feed_Checklistbox.Items.Add(WebTitle)
        URL_List = URL_List & vbCrLf & URL
        ' URL_Database stores "ID^URL" and Checklistbox_list stores "title^ID", tying each
        ' checklist entry to its control names.
        URL_Database = URL_Database & Panel_Num & "^" & URL & vbCrLf
        Checklistbox_list = Checklistbox_list & WebTitle & "^" & Panel_Num & vbCrLf
        groupbox.SendToBack()
        groupbox.BringToFront()
        ' Remove_Control depends on these exact patterns: "P"+ID, "SP"+ID+"S" and "WP"+ID.
        groupbox.Name = "P" & Panel_Num
        Panel.Name = "SP" & Panel_Num & "S"
        AddHandler groupbox.Click, AddressOf Groupbox_Clicked
        RadioReference_Main.Panel1.Controls.Add(Panel)
        groupbox.ForeColor = Color.White
        If RadioReference_Main.Rand_Colors = 1 Then
            groupbox.BackColor = Random_Color()
        Else
            groupbox.BackColor = RadioReference_Main.my_form_color
        End If
        groupbox.Text = WebTitle
        RadioReference_Main.Panel1.Controls.Add(groupbox)
        Webbrowser = New WebBrowser
        Webbrowser.Dock = DockStyle.Fill
        Webbrowser.Navigate(URL)
        Webbrowser.Name = "WP" & Panel_Num
        Webbrowser.ScrollBarsEnabled = False
        Webbrowser.ScriptErrorsSuppressed = True
        Webbrowser.WebBrowserShortcutsEnabled = False
        AddHandler Webbrowser.DocumentCompleted, AddressOf Webbrowser_Document_Completed
        groupbox.Controls.Add(Webbrowser)
        RadioReference_Main.Add_Feed_Groupbox.Visible = False
        RadioReference_Main.Add_Feed_Textbox.Clear()
        ' Incremented last so every name and record above shares the same ID.
        Panel_Num = Panel_Num + 1
    End Sub
    Public Shared Sub Remove_Control(ByVal ID)
        ' Only direct children of Panel1 are searched; the browser is then looked up inside the
        ' group box.
        Dim Panel As Control = FindControl(RadioReference_Main.Panel1, "P" & ID)
        If Failed = 1 = False Then
            Dim removecontrol As WebBrowser = FindControl(Panel, "WP" & ID)
            removecontrol.Navigate("0.0.0.0")
            removecontrol.Dispose()
            Dim Spacer As Control = FindControl(RadioReference_Main.Panel1, "SP" & ID & "S")
            ' Both controls are removed from Panel1 by key before being disposed; the URL and list
            ' strings are not changed here.
            RadioReference_Main.Panel1.Controls.RemoveByKey("P" & ID)
            RadioReference_Main.Panel1.Controls.RemoveByKey("SP" & ID & "S")
            Panel.Dispose()
            Spacer.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Returns the first direct child whose Name equals ident, or Nothing when none matches.
    ''' </summary>
    Public Shared Function FindControl(ByVal parent As Control, ByVal ident As String) As Control
        Failed = 0
        For Each c As Control In parent.Controls
            If c.Name = ident Then
                Return c
            End If
        Next c
        Return Nothing
    End Function
End Class
