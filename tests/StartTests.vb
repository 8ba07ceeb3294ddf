Imports System.Reflection
Imports Radio_Reference

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub TheStartMakesAndLoadsTheMainWindow()
        OnUi(Sub()
                 Dim app As New Radio_Reference.My.MyApplication()
                 Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                 ' OnCreateMainForm is Protected in the generated MyApplication, so the test
                 ' reaches it by reflection with NonPublic and Instance flags instead of running
                 ' the whole application startup.
                 GetType(Radio_Reference.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
                 ' MainForm is not public on MyApplication either, so it is read by reflection
                 ' after OnCreateMainForm has set it.
                 Dim main = CType(GetType(Radio_Reference.My.MyApplication).GetProperty("MainForm", flags).GetValue(app), RadioReference_Main)
                 ' The main form must be the My.Forms default instance, not a separate new form.
                 Assert.Same(Radio_Reference.My.MyProject.Forms.RadioReference_Main, main)
                 Assert.Equal(Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses, GetType(Radio_Reference.My.MyApplication).GetProperty("ShutdownStyle", flags).GetValue(app))
                 Assert.True(app.SaveMySettingsOnExit)
                 main.Show()
                 ' DoEvents lets the messages queued by Show be handled before the menu is
                 ' checked.
                 Application.DoEvents()
                 Assert.Equal("1.0.0.7", main.Version_Menu_Item.Text)
                 ' Only Available items are compared, so menu items hidden by the form do not
                 ' count.
                 Assert.Equal({"Radio Reference", "Bookmarks", "Options", "Help"}, main.Main_Menu.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Available).Select(Function(i) i.Text))
             End Sub)
    End Sub
End Class
