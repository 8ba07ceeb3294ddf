Namespace My
    ''' <summary>
    ''' The application framework's start: it makes RadioReference_Main the main form and ends the
    ''' program when that form closes.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Radio_Reference.RadioReference_Main
        End Sub
    End Class
End Namespace
