' Main window of a GUI that converts track archive, KMP and BMG files by copying them and running
' command-line tools. Opening copies the chosen file or ".d" folder into C:\temp\SZSToolsGUI and
' records its name and a type tag in shared fields. Saving builds a second tag from the target,
' and the joined pair (for example "KMP-TXT") picks either a plain copy or a tool call with both
' paths rewritten in cygdrive form. Tool paths are built from WSZSTPath, which the configure
' button sets and saves in settings. After a save only the save fields are cleared, so one opened
' item can be saved again in another format.
Imports System.IO.Path
Imports System.IO

Public Class frmMain
    ''' <summary>
    ''' Folder that holds wszst.exe; wkmpt.exe and wbmgt.exe are also launched from this same
    ''' folder.
    ''' </summary>
    Public Shared WSZSTPath As String
    Public Shared Configured As Boolean = False
    Public Shared ConfigLines As String()
    Public Shared OpenFileName As String
    ''' <summary>
    ''' Type tag of the opened item: "SZS", "KMP", "BMG", "TXT", "TXT/KMP", "TXT/BMG", "DIR", or ""
    ''' after a reset.
    ''' </summary>
    Public Shared OpenExtension As String
    ''' <summary>
    ''' Windows path of the temp copy; every save reads from this copy, never from the original
    ''' location.
    ''' </summary>
    Public Shared OpenTemp As String
    Public Shared OpenTempUnix As String
    ''' <summary>
    ''' Target tag taken from the save choice: "-SZS", "-KMP", "-BMG", "-TXT" or "-DIR".
    ''' </summary>
    Public Shared SaveExtension As String
    ''' <summary>
    ''' OpenExtension joined with SaveExtension, for example "TXT/KMP" + "-KMP" gives "TXT/KMP-KMP";
    ''' each save branch matches one exact value.
    ''' </summary>
    Public Shared CombiExt As String
    Public Shared SaveRUnix As String

    'On launch
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the values that btnConfigure_Click saved, so the tool folder survives restarts.
        WSZSTPath = My.Settings.WSZSTPath
        Configured = My.Settings.Configured
        If Configured = True Then
            lblConfiguredtest2.Text = "Yes"
            lblConfiguredtest2.Visible = True
        Else
            lblConfiguredtest2.Text = "No"
            lblConfiguredtest2.Visible = True
        End If
    End Sub

    'Reset
    Private Sub Reset(Optional ByVal Saveonly As Boolean = False)
        ' With Saveonly True the opened item stays loaded, letting SaveFile and SaveDir be called
        ' again on the same copy.
        If Saveonly = False Then
            OpenFileName = ""
            OpenExtension = ""
            OpenTemp = ""
            OpenTempUnix = ""
            lblLoadFileR.Text = "None"
            lblInfo.Text = ""
        End If
        SaveExtension = ""
        CombiExt = ""
        SaveRUnix = ""
    End Sub

    'To run a program
    Public Sub Shell2(ByVal FileName As String, ByVal Arguments As String, Optional ByVal WaitForExit As Boolean = False)
        Dim myprocess As New Diagnostics.ProcessStartInfo
        With myprocess
            .FileName = FileName
            .Arguments = Arguments
        End With
        ' Process.Start returns as soon as the tool has started. Only with WaitForExit does it wait
        ' for the tool to exit; it never looks at its result.
        Dim started As Diagnostics.Process = Diagnostics.Process.Start(myprocess)
        If WaitForExit = True Then started.WaitForExit()
    End Sub

    'Check if SZS Directory is empty
    Public Function CheckFolderEmpty(ByVal InputPath As String)
        ' Counts files in every subfolder, so a tree that holds only empty subfolders still counts
        ' as empty.
        If My.Computer.FileSystem.GetFiles(InputPath, FileIO.SearchOption.SearchAllSubDirectories, "*.*").Count = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Copy files to the temp directory
    Private Sub OpenCopy(ByVal Variable As String)
        ' The temp path uses only the file name, so files with the same name from different
        ' folders share one temp copy; the overwrite flag replaces the earlier one.
        OpenTemp = "C:\temp\SZSToolsGUI\" + OpenFileName
        My.Computer.FileSystem.CopyFile(Variable, OpenTemp, True)
        lblLoadFileR.Text = OpenFileName
    End Sub

    'Converts a path to a unix path
    Public Function Unixpathmkr(ByVal Inputvar As String)
        ' Paths on a drive are rewritten; a path with no backslash or no drive returns an empty
        ' string. Example: "C:\temp\SZSToolsGUI\a.szs" becomes "/cygdrive/c/temp/SZSToolsGUI/a.szs".
        Dim Slash As String = ""
        Dim Value As String = ""
        If InStr(1, Inputvar, "\") > 0 Then
            Slash = Replace(Inputvar, "\", "/")
        End If
        ' Mid is 1-based, so this tests characters two and three for a drive prefix such as "C:/";
        ' Mid(Slash, 3) keeps the leading slash of the rest.
        If Mid(Slash, 2, 2) = ":/" Then
            Value = "/cygdrive/" + LCase(Mid(Slash, 1, 1)) + Mid(Slash, 3)
        End If
        Return Value
    End Function

    'To open files
    Private Sub OpenFile()
        Dim myopen As New OpenFileDialog
        Dim s1 As String = "Nintendo SZS Archives (*.szs)|*.szs|Nintendo KMP Files (*.kmp)|*.kmp|"
        Dim s2 As String = "Nintendo Text Files (*.bmg)|*.bmg|WSZST Text Files (*.txt)|*.txt"
        Dim s3 As String = "All Supported Formats|*.szs;*.kmp;*.bmg;*.txt|"

        ' s3 comes first so the combined "All Supported Formats" entry is the default filter.
        myopen.Filter = s3 + s1 + s2
        myopen.CheckFileExists = True
        Dim select_answer As Integer = myopen.ShowDialog
        If select_answer = DialogResult.Cancel Then Exit Sub

        Dim myString As String = myopen.FileName

        ' Only the bare name is kept; it names the temp copy and is shown in lblLoadFileR.
        OpenFileName = System.IO.Path.GetFileName(myString)

        ' Matching ignores case, so "A.SZS" is recognised as well as "a.szs".
        If myString.EndsWith(".szs", StringComparison.OrdinalIgnoreCase) Then
            OpenExtension = "SZS"
        End If
        If myString.EndsWith(".kmp", StringComparison.OrdinalIgnoreCase) Then
            OpenExtension = "KMP"
        End If
        If myString.EndsWith(".bmg", StringComparison.OrdinalIgnoreCase) Then
            OpenExtension = "BMG"
        End If
        If myString.EndsWith(".txt", StringComparison.OrdinalIgnoreCase) Then
            OpenExtension = "TXT"
        End If

        ' Cancel clears the open state, and OK and Abort mark the text as KMP or BMG text. Any other
        ' result leaves OpenExtension as "TXT", which no save branch accepts.
        If OpenExtension = "TXT" Then
            Dim mytxttype As New TXTtypeDialog
            Dim typeanswer As Integer = mytxttype.ShowDialog
            If typeanswer = DialogResult.Cancel Then
                Reset()
            ElseIf typeanswer = DialogResult.OK Then
                OpenExtension = "TXT/KMP"
                OpenCopy(myString)
                lblInfo.Text = "You have opened a KMP-TXT file," + vbLf + "you can save it as KMP and KMP-TXT"
            ElseIf typeanswer = DialogResult.Abort Then
                OpenExtension = "TXT/BMG"
                OpenCopy(myString)
                lblInfo.Text = "You have opened a BMG-TXT file," + vbLf + "you can save it as BMG and BMG-TXT"
            End If
        Else
            ' SZS, KMP and BMG files are copied at once with no extra question, unlike text files.
            OpenCopy(myString)
            If OpenExtension = "SZS" Then
                lblInfo.Text = "You have opened a SZS file," + vbLf + "you can save it as SZS file and directory"
            End If

            If OpenExtension = "KMP" Then
                lblInfo.Text = "You have opened a KMP file," + vbLf + "you can save it as KMP and KMP-TXT"
            End If

            If OpenExtension = "BMG" Then
                lblInfo.Text = "You have opened a BMG file," + vbLf + "you can save it as BMG and BMG-TXT"
            End If
        End If
    End Sub

    'To open directories
    Private Sub OpenDir()
        Dim myopen As New FolderBrowserDialog
        myopen.ShowNewFolderButton = False
        Dim select_answer As Integer = myopen.ShowDialog
        If select_answer = DialogResult.Cancel Then Exit Sub

        ' Clears any earlier item first, because a failed selection below must not leave the old
        ' one half-replaced.
        Reset()

        Dim myString As String = myopen.SelectedPath
        Dim ParentPath As String = My.Computer.FileSystem.GetParentPath(myString)
        Dim FolderName As String

        FolderName = ""

        ' InStr returns a position, and any non-zero value counts as True. Example: "D:\x\track.d"
        ' with parent "D:\x" leaves FolderName "track.d".
        If InStr(myString, ParentPath) Then
            FolderName = Replace(myString, ParentPath + "\", "")
        End If

        OpenFileName = FolderName

        ' Only folders whose name ends in ".d" are accepted; this check is case-sensitive.
        If myString.EndsWith(".d") Then
            OpenExtension = "DIR"
        End If

        If OpenExtension = "DIR" Then
            OpenTemp = "C:\temp\SZSToolsGUI\" + OpenFileName
            ' Copies the whole tree, so the temp folder becomes C:\temp\SZSToolsGUI\track.d in the
            ' example above.
            My.Computer.FileSystem.CopyDirectory(myString, OpenTemp, FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            lblLoadFileR.Text = OpenFileName
            lblInfo.Text = "You have opened a SZS directory," + vbLf + "you can save it as SZS file and directory"
        Else
            MsgBox("You haven't selected a SZS Directory.")
            ' Clears OpenFileName, which was already set above even though the folder was
            ' rejected.
            Reset()
        End If

    End Sub

    'To save files
    Private Sub SaveFile()
        Dim mysave As New SaveFileDialog

        Dim s1 As String = "Nintendo SZS Archives (*.szs)|*.szs|Nintendo KMP Files (*.kmp)|*.kmp|"
        Dim s2 As String = "Nintendo Text Files (*.bmg)|*.bmg|WSZST Text Files (*.txt)|*.txt"
        Dim s3 As String = "All Supported Formats|*.szs;*.kmp;*.bmg;*.txt|"

        mysave.Filter = s3 + s1 + s2
        mysave.OverwritePrompt = True

        Dim select_answer As Integer = mysave.ShowDialog
        If select_answer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim myString As String = mysave.FileName
        Dim savecompleted As Boolean

        ' These checks use the default comparison and so match only lower-case extensions.
        If myString.EndsWith(".szs") Then
            SaveExtension = "-SZS"
        End If
        If myString.EndsWith(".kmp") Then
            SaveExtension = "-KMP"
        End If
        If myString.EndsWith(".bmg") Then
            SaveExtension = "-BMG"
        End If
        If myString.EndsWith(".txt") Then
            SaveExtension = "-TXT"
        End If

        'Code for Saving as File Type
        CombiExt = OpenExtension + SaveExtension
        ' NORM rewrites the temp copy in place, and the wait makes the copy below run only after
        ' the tool has exited.
        If CombiExt = "SZS-SZS" Then
            OpenTempUnix = Unixpathmkr(OpenTemp)
            Shell2(WSZSTPath + "\wszst.exe", "NORM " + Chr(34) + OpenTempUnix + Chr(34), True)
            My.Computer.FileSystem.CopyFile(OpenTemp, myString, True)
            savecompleted = True
        End If

        ' Decoding writes straight to the chosen path through -d; Shell2 does not wait here, so
        ' savecompleted is set as soon as the tool starts.
        If CombiExt = "KMP-TXT" Then
            SaveRUnix = Unixpathmkr(myString)
            OpenTempUnix = Unixpathmkr(OpenTemp)
            Shell2(WSZSTPath + "\wkmpt.exe", "DEC " + Chr(34) + OpenTempUnix + Chr(34) + " -o -d " + Chr(34) + SaveRUnix + Chr(34))
            savecompleted = True
        End If

        If CombiExt = "BMG-TXT" Then
            SaveRUnix = Unixpathmkr(myString)
            OpenTempUnix = Unixpathmkr(OpenTemp)
            Shell2(WSZSTPath + "\wbmgt.exe", "DEC " + Chr(34) + OpenTempUnix + Chr(34) + " -o -d " + Chr(34) + SaveRUnix + Chr(34))
            savecompleted = True
        End If

        ' CREATE packs the temp folder into an archive at the chosen path.
        If CombiExt = "DIR-SZS" Then
            SaveRUnix = Unixpathmkr(myString)
            OpenTempUnix = Unixpathmkr(OpenTemp)
            Shell2(WSZSTPath + "\wszst.exe", "CREATE " + Chr(34) + OpenTempUnix + Chr(34) + " -o -d " + Chr(34) + SaveRUnix + Chr(34))
            savecompleted = True
        End If

        ' The slash in the opened tag marks text already typed as KMP text, so it is encoded back
        ' to KMP.
        If CombiExt = "TXT/KMP-KMP" Then
            SaveRUnix = Unixpathmkr(myString)
            OpenTempUnix = Unixpathmkr(OpenTemp)
            Shell2(WSZSTPath + "\wkmpt.exe", "ENC " + Chr(34) + OpenTempUnix + Chr(34) + " -o -d " + Chr(34) + SaveRUnix + Chr(34))
            savecompleted = True
        End If

        If CombiExt = "TXT/BMG-BMG" Then
            SaveRUnix = Unixpathmkr(myString)
            OpenTempUnix = Unixpathmkr(OpenTemp)
            Shell2(WSZSTPath + "\wbmgt.exe", "ENC " + Chr(34) + OpenTempUnix + Chr(34) + " -o -d " + Chr(34) + SaveRUnix + Chr(34))
            savecompleted = True
        End If

        ' Same format in and out needs no tool, only a copy of the temp file over the target.
        If CombiExt = "KMP-KMP" Then
            My.Computer.FileSystem.CopyFile(OpenTemp, myString, True)
            savecompleted = True
        End If

        If CombiExt = "BMG-BMG" Then
            My.Computer.FileSystem.CopyFile(OpenTemp, myString, True)
            savecompleted = True
        End If

        ' Any pair with no branch, such as "SZS-KMP" or "BMG-TXT/KMP", reaches this message.
        If savecompleted <> True Then
            MsgBox("This file cant be saved as " + SaveExtension + ".")
        End If

        ' Keeps the opened item but clears the save tags, so a stale SaveExtension cannot affect
        ' the next save.
        Reset(True)
    End Sub

    'To save directories
    Private Sub SaveDir()
        Dim myopen As New FolderBrowserDialog
        myopen.ShowNewFolderButton = True
        Dim select_answer As Integer = myopen.ShowDialog
        If select_answer = DialogResult.Cancel Then Exit Sub

        Dim myString As String = myopen.SelectedPath
        Dim savecompleted As Boolean

        ' And evaluates both sides, so CheckFolderEmpty runs even when the name does not end in
        ' ".d".
        If myString.EndsWith(".d") = True And CheckFolderEmpty(myString) = True Then

            SaveExtension = "-DIR"

            CombiExt = OpenExtension + SaveExtension
            ' X extracts the archive from the temp copy into the chosen folder.
            If CombiExt = "SZS-DIR" Then
                SaveRUnix = Unixpathmkr(myString)
                OpenTempUnix = Unixpathmkr(OpenTemp)
                Shell2(WSZSTPath + "\wszst.exe", "X " + Chr(34) + OpenTempUnix + Chr(34) + " -o -a -d " + Chr(34) + SaveRUnix + Chr(34))
                savecompleted = True
            End If

            ' A folder opened as a directory is copied as is, with no tool call.
            If CombiExt = "DIR-DIR" Then
                My.Computer.FileSystem.CopyDirectory(OpenTemp, myString, FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                savecompleted = True
            End If

            If savecompleted <> True Then
                MsgBox("This file cant be saved as a Directory.")
            End If

            Reset(True)

        Else

            MsgBox("The name of a SZS Directory should end with [.d], and the folder should be empty")
            ' Only the save tags are cleared here, so the opened item stays available for another
            ' attempt.
            Reset(True)

        End If
    End Sub

    'Exit
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim exit_answer = MsgBox("Are you sure you want to Exit SZS Tools?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SZS Editor")
        ' End stops the whole process at once, without the normal closing of forms.
        If exit_answer = MsgBoxResult.Yes Then
            End
        End If
    End Sub

    'Clear Temporary Directory button
    Private Sub btnClearTEMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTEMP.Click
        Dim clear_answer = MsgBox("Are you sure to clear the temporary directory." + vbCr + "All opened files will be closed", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SZS Editor")
        If clear_answer = MsgBoxResult.Yes Then
            ' Reset runs before the delete, so the shared fields no longer point at a temp copy
            ' that is about to vanish.
            Reset()
            ' Windows paths ignore case, so this is the same folder that OpenCopy and OpenDir
            ' write to.
            If My.Computer.FileSystem.DirectoryExists("C:\TEMP\SZSToolsGUI") Then
                My.Computer.FileSystem.DeleteDirectory("C:\TEMP\SZSToolsGUI", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            End If
        End If
    End Sub

    'Command Console Button
    Private Sub btnCommandConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommandConsole.Click
        frmCommandConsole.Show()
    End Sub

    'About Menu
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    'Configured button
    Private Sub btnConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigure.Click
        Dim myopen As New OpenFileDialog
        myopen.Filter = "Executable Files (*.exe)|*.exe"
        myopen.CheckFileExists = True
        MsgBox("Specify the location of wszst.exe")
        Dim select_answer As Integer = myopen.ShowDialog
        If select_answer = DialogResult.Cancel Then Exit Sub

        Dim myString As String = myopen.FileName
        ' Only a file named wszst.exe is accepted; any other choice is ignored with no message and
        ' leaves the old settings.
        If myString.EndsWith("wszst.exe") = True Then
            WSZSTPath = My.Computer.FileSystem.GetParentPath(myString)
            Configured = True
            lblConfiguredtest2.Visible = True
            lblConfiguredtest2.Text = "Yes"
            ' Saving both values here is what frmMain_Load reads back on the next launch.
            My.Settings.WSZSTPath = WSZSTPath
            My.Settings.Configured = Configured
            My.Settings.Save()
        End If
    End Sub

    'Change in configured
    Private Sub lblConfiguredtest_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblConfiguredtest.MouseHover
        ' Shows the state held in Configured, which btnConfigure_Click can change while the form
        ' is open.
        lblConfiguredtest2.Visible = True
        If Configured = True Then
            lblConfiguredtest2.Text = "Yes"
        Else
            lblConfiguredtest2.Text = "No"
        End If
    End Sub

    'Open Menu>File>Open File
    Private Sub File_Open_File_tsmnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_Open_File_tsmnItem.Click
        ' The menu handlers only forward; each routine runs its own dialog and state changes.
        OpenFile()
    End Sub

    'Open Menu>File>Open Directory
    Private Sub File_Open_Dir_tsmnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_Open_Dir_tsmnItem.Click
        OpenDir()
    End Sub

    'Save Menu>File>Save File
    Private Sub File_Save_File_tsmnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_Save_File_tsmnItem.Click
        SaveFile()
    End Sub

    'Save Menu>File>Save Directory
    Private Sub File_Save_Dir_tsmnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_Save_Dir_tsmnItem.Click
        SaveDir()
    End Sub
End Class
