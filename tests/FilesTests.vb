''' <summary>
''' Drives frmMain through its File menu and temporary-folder button, answering each dialog with
''' Dialogs.Answer, then checks the loaded-file label, the temporary copy and the saved files. Each
''' test gets a new frmMain and a random folder under the system temp path, which Make fills with
''' input files and Dispose removes. The settings are marked configured with the tool folder at
''' Stub(""), so saves that convert run the tools that log to tool-calls.log.
''' </summary>
Public Class FilesTests
    Implements IDisposable

    Private ReadOnly Source As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
    Private ReadOnly Main As New frmMain

    Public Sub New()
        ' Clears the log so that ToolCalls sees only the calls made by this test.
        File.Delete("tool-calls.log")
        ' Removes the C: folder that a previous test left in the working folder, because the
        ' temporary copy lies under it here.
        If Directory.Exists("C:") Then Directory.Delete("C:", True)
        Directory.CreateDirectory(Path.Combine(Source, "out"))
        WSZSTools_GUI.My.MySettings.Default.Configured = True
        WSZSTools_GUI.My.MySettings.Default.WSZSTPath = Stub("")
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
        Directory.Delete(Source, True)
    End Sub

    Private Function Make(ByVal name As String, ByVal bytes As Byte()) As String
        Dim file As String = Path.Combine(Source, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, bytes)
        Return file
    End Function

    ''' <summary>The temporary copy, which lies under the working folder here.</summary>
    Private Function Temp() As String
        ' Backslashes become slashes so that the File calls here can read the copy at that path.
        Return frmMain.OpenTemp.Replace("\", "/")
    End Function

    Private Function Open(ByVal file As String, ParamArray ByVal more As String()) As List(Of String)
        ' The file dialog is answered first, with the path typed in; any further answers serve the
        ' dialogs that follow, in order.
        Return Answer(AddressOf Main.File_Open_File_tsmnItem.PerformClick, {"Open|" & file}.Concat(more).ToArray)
    End Function

    Private Function Save(ByVal file As String, ParamArray ByVal more As String()) As List(Of String)
        Return Answer(AddressOf Main.File_Save_File_tsmnItem.PerformClick, {"Save|" & file}.Concat(more).ToArray)
    End Function

    <Fact>
    Sub OpenFileCopiesItAndAnotherReplacesIt()
        Open(Make("a.kmp", {1, 2, 3}))
        Assert.Equal("a.kmp", Main.lblLoadFileR.Text)
        Assert.Contains("KMP file", Main.lblInfo.Text)
        Assert.Equal({1, 2, 3}, File.ReadAllBytes(Temp))

        Open(Make("b.bmg", {4}))
        Assert.Equal("b.bmg", Main.lblLoadFileR.Text)
        Assert.Contains("BMG file", Main.lblInfo.Text)
        Assert.Equal({4}, File.ReadAllBytes(Temp))

        Open(Make("a.kmp", {5, 6}))
        Assert.Equal({5, 6}, File.ReadAllBytes(Temp))

        Open(Make("D.BMG", {8}))
        Assert.Contains("BMG file", Main.lblInfo.Text)
    End Sub

    <Fact>
    Sub OpenTextAsksForItsType()
        Dim text As String = Make("c.txt", {65})
        ' Opening a .txt file brings up a type choice, and answering KMP stores TXT/KMP as the
        ' open extension.
        Open(text, "KMP")
        Assert.Equal("TXT/KMP", frmMain.OpenExtension)
        Assert.Equal("c.txt", Main.lblLoadFileR.Text)

        Open(text, "Cancel")
        Assert.Equal("None", Main.lblLoadFileR.Text)

        ' Closed with the window's close box, which chooses nothing.
        Assert.Equal({"Specify Text Type"}, Open(text))
        Assert.Equal("None", Main.lblLoadFileR.Text)
    End Sub

    <Fact>
    Sub OpenFolderTakesOnlyAnSzsDirectory()
        Make("track.d/course.kcl", {7})
        ' The answer OK|path puts the folder into the folder browser, and a .d folder is copied
        ' whole into the temporary folder.
        Assert.Empty(Answer(AddressOf Main.File_Open_Dir_tsmnItem.PerformClick, "OK|" & Path.Combine(Source, "track.d")))
        Assert.EndsWith("track.d", Main.lblLoadFileR.Text)
        Assert.Equal({7}, File.ReadAllBytes(Path.Combine(Temp, "course.kcl")))

        ' A folder whose name lacks .d is refused with a message, the second OK answers it, and
        ' the load is cleared.
        Dim messages = Answer(AddressOf Main.File_Open_Dir_tsmnItem.PerformClick, "OK|" & Path.Combine(Source, "out"), "OK")
        Assert.Equal({"You haven't selected a SZS Directory."}, messages)
        Assert.Equal("None", Main.lblLoadFileR.Text)
    End Sub

    <Fact>
    Sub SaveFileCopiesConvertsOrRefuses()
        Open(Make("a.kmp", {1, 2, 3}))
        Assert.Empty(Save(Path.Combine(Source, "out", "saved.kmp")))
        Assert.Equal({1, 2, 3}, File.ReadAllBytes(Path.Combine(Source, "out", "saved.kmp")))

        ' Saving a .kmp as .txt runs wkmpt DEC on the temporary copy, and the log shows each
        ' argument quoted.
        Assert.Empty(Save(Path.Combine(Source, "out", "saved.txt")))
        Assert.Equal("wkmpt.exe 'DEC' '/cygdrive/c/temp/SZSToolsGUI/a.kmp' '-o' '-d' ''", ToolCalls())

        ' A .kmp can't become .szs, so the message is answered and the open file stays loaded.
        Assert.Equal({"This file cant be saved as -SZS."}, Save(Path.Combine(Source, "out", "saved.szs"), "OK"))
        Assert.Equal("a.kmp", Main.lblLoadFileR.Text)

        ' A tool that rewrites the temporary copy after a while, as NORM does.
        Dim tool As String = Make("slow/wszst.exe", Text.Encoding.ASCII.GetBytes("#!/bin/sh" & vbLf & "sleep 1" & vbLf &
            "echo normalized > ""$(echo ""$2"" | sed 's#^/cygdrive/c/#C:/#')""" & vbLf))
        Process.Start("chmod", "+x " & tool).WaitForExit()
        Open(Make("b.szs", {1}))
        ' The folder is switched after opening, so only the save uses the slow tool.
        frmMain.WSZSTPath = Path.GetDirectoryName(tool)
        Assert.Empty(Save(Path.Combine(Source, "out", "saved.szs")))
        ' The saved file holds what the tool wrote after its one-second sleep, so the save waited
        ' for the tool before copying.
        Assert.Equal("normalized" & vbLf, File.ReadAllText(Path.Combine(Source, "out", "saved.szs")))
    End Sub

    <Fact>
    Sub SaveFolderNeedsAnEmptySzsDirectory()
        Make("track.d/course.kcl", {7})
        Answer(AddressOf Main.File_Open_Dir_tsmnItem.PerformClick, "OK|" & Path.Combine(Source, "track.d"))
        Dim target As String = Path.Combine(Source, "saved.d")
        ' A target that holds only an empty subfolder still counts as empty.
        Directory.CreateDirectory(Path.Combine(target, "empty"))
        Assert.Empty(Answer(AddressOf Main.File_Save_Dir_tsmnItem.PerformClick, "OK|" & target))
        Assert.Equal({7}, File.ReadAllBytes(Path.Combine(target, "course.kcl")))

        ' Saving again into the target, which is now filled, is refused with a message.
        Dim messages = Answer(AddressOf Main.File_Save_Dir_tsmnItem.PerformClick, "OK|" & target, "OK")
        Assert.Equal({"The name of a SZS Directory should end with [.d], and the folder should be empty"}, messages)
    End Sub

    <Fact>
    Sub ClearTemporaryDirectoryClosesTheOpenFile()
        Open(Make("a.kmp", {1}))
        Answer(AddressOf Main.btnClearTEMP.PerformClick, "Yes")
        Assert.Equal("None", Main.lblLoadFileR.Text)
        Assert.Equal("", frmMain.OpenTemp)
    End Sub

    <Fact>
    Sub PathRules()
        ' The drive letter becomes a lower-case /cygdrive folder, backslashes become slashes, and
        ' spaces stay.
        Assert.Equal("/cygdrive/c/temp/SZSToolsGUI/a b.szs", Main.Unixpathmkr("C:\temp\SZSToolsGUI\a b.szs"))
        Assert.Equal("/cygdrive/d/tracks/a.szs", Main.Unixpathmkr("D:\tracks\a.szs"))

        Make("full.d/sub/course.kcl", {1})
        Directory.CreateDirectory(Path.Combine(Source, "empty.d", "sub", "deeper"))
        ' A file anywhere in the nested subfolders makes a folder non-empty, while subfolders
        ' without files don't.
        Assert.False(Main.CheckFolderEmpty(Path.Combine(Source, "full.d")))
        Assert.True(Main.CheckFolderEmpty(Path.Combine(Source, "empty.d")))
    End Sub
End Class
