<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Sub ConfiguredLabelFollowsTheSetting()
        ' Each setting value is checked on a new frmMain that is shown after the setting changes.
        For Each configured As Boolean In {False, True}
            WSZSTools_GUI.My.MySettings.Default.Configured = configured
            Using main As New frmMain
                main.Show()
                Assert.Equal(If(configured, "Yes", "No"), main.lblConfiguredtest2.Text)
            End Using
        Next
    End Sub

    <Fact>
    Sub AboutShowsTheTitleAndOkClosesIt()
        Using main As New frmMain
            main.Show()
            main.AboutToolStripMenuItem.PerformClick()
            ' The menu item shows the default AboutBox1 instance, which My.Forms returns here.
            Dim about As AboutBox1 = WSZSTools_GUI.My.MyProject.Forms.AboutBox1
            Assert.True(about.Visible)
            Assert.Equal("WSZSToolsGUI", about.lblTitle.Text)
            about.btnOK.PerformClick()
            ' OK closes the box and leaves it hidden.
            Assert.False(about.Visible)
        End Using
    End Sub
End Class
