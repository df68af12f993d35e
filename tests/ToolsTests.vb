''' <summary>
''' Checks how frmMain's Configure button and frmCommandConsole's execute commands use the shared
''' settings, and that the console help names the tags. Settings.Configured and WSZSTPath persist
''' across tests, so each test sets them first. The constructor empties tool-calls.log so that
''' ToolCalls reads only this test's calls.
''' </summary>
Public Class ToolsTests
    Private ReadOnly Settings As WSZSTools_GUI.My.MySettings = WSZSTools_GUI.My.MySettings.Default

    Public Sub New()
        File.Delete("tool-calls.log")
    End Sub

    <Fact>
    Sub ConfigureKeepsTheFolderOfWszstOnly()
        Settings.Configured = False
        Settings.WSZSTPath = ""
        Using main As New frmMain
            main.Show()
            ' The first OK answers the box shown before the file dialog; choosing a file other
            ' than wszst.exe leaves the tool unconfigured.
            Answer(AddressOf main.btnConfigure.PerformClick, "OK", "Open|" & Stub("wkmpt.exe"))
            Assert.Equal("No", main.lblConfiguredtest2.Text)
            Assert.False(Settings.Configured)
            Assert.Equal("", Settings.WSZSTPath)

            ' Choosing wszst.exe stores its folder, without the file name, as WSZSTPath.
            Answer(AddressOf main.btnConfigure.PerformClick, "OK", "Open|" & Stub("wszst.exe"))
            Assert.Equal("Yes", main.lblConfiguredtest2.Text)
            Assert.True(Settings.Configured)
            Assert.Equal(Stub(""), Settings.WSZSTPath)
        End Using
    End Sub

    <Fact>
    Sub ExecuteStartsTheTaggedToolWithOpenFilledIn()
        Settings.Configured = True
        Settings.WSZSTPath = Stub("")
        ' This is the value that replaces #open#.
        frmMain.OpenTempUnix = "/cygdrive/c/temp/SZSToolsGUI/a.bmg"
        Using console As New frmCommandConsole
            console.Show()
            console.CodeBox.Text = "#wbmgt# DEC #open# -o"
            For Each execute As Action In New Action() {AddressOf console.btnExecute.PerformClick, AddressOf console.ExecuteToolStripMenuItem.PerformClick}
                File.Delete("tool-calls.log")
                Assert.Empty(Answer(execute))
                ' The #wbmgt# tag picks wbmgt.exe, #open# is filled in, and each argument reaches
                ' the tool as its own argument.
                Assert.Equal("wbmgt.exe 'DEC' '/cygdrive/c/temp/SZSToolsGUI/a.bmg' '-o'", ToolCalls())
            Next
            Assert.Equal("/cygdrive/d/tracks/a.szs", console.Unixpathmkr("D:\tracks\a.szs"))
        End Using
    End Sub

    <Fact>
    Sub ExecuteAsksToConfigureFirst()
        Settings.Configured = False
        ' The path is valid, so only the unset Configured flag blocks execution.
        Settings.WSZSTPath = Stub("")
        Using console As New frmCommandConsole
            console.Show()
            console.CodeBox.Text = "#wszst# LIST"
            Dim messages = Answer(AddressOf console.btnExecute.PerformClick, "OK")
            Assert.Equal({"First Configure Wiimms SZS Tools"}, messages)
            ' Gives a tool that started anyway time to write the log before its absence is
            ' checked.
            Threading.Thread.Sleep(500)
            Assert.False(File.Exists("tool-calls.log"))
        End Using
    End Sub

    <Fact>
    Sub CommandHelpNamesTheTags()
        Using console As New frmCommandConsole
            console.Show()
            console.CommandHelpToolStripMenuItem.PerformClick()
            Dim help As frmConsoleHelp = WSZSTools_GUI.My.MyProject.Forms.frmConsoleHelp
            Assert.True(help.Visible)
            ' The tool tags appear with their trailing space.
            For Each tag As String In {"#wszst# ", "#wkmpt# ", "#wstrt# ", "#wbmgt# ", "#wimgt# ", "#file1#", "#file2#", "#folder1#", "#folder2#", "#open#"}
                Assert.Contains(tag, help.Label1.Text)
            Next
            help.Close()
        End Using
    End Sub
End Class
