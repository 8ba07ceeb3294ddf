Imports System.IO

Public Class UpdateTests
    Inherits ProgramTest

    ''' <summary>
    ''' Only the file name is kept, so the fake program files below are written in the current
    ''' directory.
    ''' </summary>
    Private ReadOnly exe As String = Path.GetFileName(Application.ExecutablePath)

    <Fact>
    Public Sub ANewerVersionReplacesTheProgramAndKeepsTheOldOne()
        File.WriteAllText(exe, "old")
        File.WriteAllText("update.bin", "new")
        Serve("1.0.0.8", Path.Combine(Folder, "update.bin"))
        ' Yes accepts the update prompt, which leads to the replacement checked after the UI code.
        Answer = DialogResult.Yes
        OnUi(Sub()
                 Dim main = Start()
                 ' Its tick starts the new program and ends this process.
                 Assert.True(main.Close_Form.Enabled)
                 ' Stopping the timer keeps its tick from running inside the test.
                 main.Close_Form.Stop()
                 Assert.Equal({"An Update is recommend, version: 1.0.0.8"}, Messages)
                 Assert.Equal("Updating...", main.Text)
             End Sub)
        Assert.Equal("new", File.ReadAllText(exe))
        Assert.Equal("old", File.ReadAllText(exe & ".old"))
    End Sub

    <Fact>
    Public Sub TheSameVersionAsksNothingAndTheOldProgramIsDeleted()
        ' A leftover copy from an earlier update must be removed when no update is needed.
        File.WriteAllText(exe & ".old", "old")
        Serve("1.0.0.7")
        OnUi(Sub()
                 Dim main = Start()
                 Assert.False(main.Close_Form.Enabled)
                 Assert.Empty(Messages)
             End Sub)
        Assert.False(File.Exists(exe & ".old"))
    End Sub
End Class
