''' <summary>
''' Lets the user type a command line for an external tool set, pick up to two files and two folders
''' through dialogs, and run the command. The browse buttons store the chosen Windows paths in form
''' fields and relabel themselves with the placeholder token to type. Both the Execute button and
''' the Execute menu item call DoExecute. DoExecute strips an optional tool-selection tag, converts
''' the stored paths to cygdrive form through Unixpathmkr, puts them into the text in quotes, and
''' starts the program through Shell2. Nothing runs until the settings report the tools as
''' configured.
''' </summary>
Public Class frmCommandConsole

    ''' <summary>
    ''' These fields hold the raw Windows paths from the browse dialogs; they stay empty until
    ''' picked and are converted only when DoExecute runs.
    ''' </summary>
    Dim CCFile1Result As String = ""
    Dim CCFile2Result As String = ""
    Dim CCDir1Result As String = ""
    Dim CCDir2Result As String = ""

    Sub Shell2(ByVal FileName As String, ByVal Arguments As String)

        ' Starts the program without waiting for it to exit; any exception from Process.Start goes
        ' to the caller, and DoExecute catches it and shows its message.
        Dim ps As New ProcessStartInfo

        With ps
            .FileName = FileName
            .Arguments = Arguments
        End With

        Process.Start(ps)

    End Sub

    ''' <summary>
    ''' Any drive is mapped, e.g. "C:\Games\a.szs" becomes "/cygdrive/c/Games/a.szs". Input
    ''' without a backslash or without a drive returns "".
    ''' </summary>
    Function Unixpathmkr(ByVal Inputvar As String) As Object

        Dim ReplaceVar As String = ""
        Dim ReplaceVar2 As String = ""

        If InStr(1, Inputvar, "\") > 0 Then
            ReplaceVar = Replace(Inputvar, "\", "/")
        End If

        ' ReplaceVar is still empty when no backslash was found, so input that already uses
        ' forward slashes, such as "C:/x", also ends up empty here.
        If Mid(ReplaceVar, 2, 2) = ":/" Then
            ReplaceVar2 = "/cygdrive/" & LCase(Mid(ReplaceVar, 1, 1)) & Mid(ReplaceVar, 3)
        End If

        Unixpathmkr = ReplaceVar2

    End Function

    Private Sub DoExecute()

        If My.Settings.Configured = True Then

            Dim Folder1 As String
            Dim Folder2 As String
            Dim File1 As String
            Dim File2 As String
            Dim CodeWValues As String = CodeBox.Text
            Dim AddionalProcess As String = ""


            ' A field that was never picked converts to an empty string, so its placeholder later
            ' becomes a pair of empty quotes.
            File1 = Unixpathmkr(CCFile1Result)
            File2 = Unixpathmkr(CCFile2Result)
            Folder1 = Unixpathmkr(CCDir1Result)
            Folder2 = Unixpathmkr(CCDir2Result)

            ' Each tool tag is matched only with its trailing space, and that space is removed
            ' with it: "#wszst# extract x" becomes "extract x". When several tags appear, the last
            ' matching check below decides the executable, so a #wimgt# tag overrides all the
            ' others.
            If InStr(CodeWValues, "#wszst# ") > 0 Then
                CodeWValues = Replace(CodeWValues, "#wszst# ", "")

                AddionalProcess = "\wszst.exe"
            End If

            If InStr(CodeWValues, "#wkmpt# ") > 0 Then
                CodeWValues = Replace(CodeWValues, "#wkmpt# ", "")

                AddionalProcess = "\wkmpt.exe"
            End If

            If InStr(CodeWValues, "#wstrt# ") > 0 Then
                CodeWValues = Replace(CodeWValues, "#wstrt# ", "")

                AddionalProcess = "\wstrt.exe"
            End If

            If InStr(CodeWValues, "#wbmgt# ") > 0 Then
                CodeWValues = Replace(CodeWValues, "#wbmgt# ", "")

                AddionalProcess = "\wbmgt.exe"
            End If

            If InStr(CodeWValues, "#wimgt# ") > 0 Then
                CodeWValues = Replace(CodeWValues, "#wimgt# ", "")

                AddionalProcess = "\wimgt.exe"
            End If

            ' Placeholders are replaced by quoted cygdrive paths, and every occurrence is
            ' replaced; a picked "D:\x\a.szs" turns "#file1#" into "/cygdrive/d/x/a.szs" wrapped
            ' in double quotes.
            If InStr(CodeWValues, "#file1#") > 0 Then
                CodeWValues = Replace(CodeWValues, "#file1#", Chr(34) & File1 & Chr(34))
            End If

            If InStr(CodeWValues, "#file2#") > 0 Then
                CodeWValues = Replace(CodeWValues, "#file2#", Chr(34) & File2 & Chr(34))
            End If

            If InStr(CodeWValues, "#folder1#") > 0 Then
                CodeWValues = Replace(CodeWValues, "#folder1#", Chr(34) & Folder1 & Chr(34))
            End If

            If InStr(CodeWValues, "#folder2#") > 0 Then
                CodeWValues = Replace(CodeWValues, "#folder2#", Chr(34) & Folder2 & Chr(34))
            End If

            ' The temporary path from frmMain is inserted in quotes as it is, without going
            ' through Unixpathmkr.
            If InStr(CodeWValues, "#open#") > 0 Then
                CodeWValues = Replace(CodeWValues, "#open#", Chr(34) & frmMain.OpenTempUnix & Chr(34))
            End If

            ' The tag's "\name.exe" is appended to this settings path, so the path is used as a
            ' folder; with no tag, the settings path itself is started.
            Dim WSZSTPath As String = My.Settings.WSZSTPath

            Try
                Shell2(WSZSTPath & AddionalProcess, CodeWValues)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            MsgBox("First Configure Wiimms SZS Tools")
        End If
    End Sub

    Private Sub CommandHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandHelpToolStripMenuItem.Click
        frmConsoleHelp.Show()
    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        DoExecute()
    End Sub

    Private Sub ExecuteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteToolStripMenuItem.Click
        DoExecute()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub btnFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile1.Click
        ' A save dialog with overwrite prompting turned off lets the user pick a path whether or
        ' not the file exists yet.
        Dim SFDiag As New SaveFileDialog
        SFDiag.OverwritePrompt = False
        Dim result As Integer = SFDiag.ShowDialog()
        ' Any result other than Cancel stores the path, and the button is relabelled with the
        ' token to type in the command.
        If (result <> DialogResult.Cancel) Then
            CCFile1Result = SFDiag.FileName
            btnFile1.Text = "#file1#"
        End If
    End Sub

    Private Sub btnFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile2.Click
        Dim SFDiag As New SaveFileDialog
        SFDiag.OverwritePrompt = False
        Dim result As Integer = SFDiag.ShowDialog()
        If (result <> DialogResult.Cancel) Then
            CCFile2Result = SFDiag.FileName
            btnFile2.Text = "#file2#"
        End If
    End Sub

    Private Sub btnDir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDir1.Click
        ' Follows the same pattern as the file buttons, but stores a folder that DoExecute
        ' substitutes for #folder1#.
        Dim FBDiag As New FolderBrowserDialog
        Dim result As Integer = FBDiag.ShowDialog()
        If (result <> DialogResult.Cancel) Then
            CCDir1Result = FBDiag.SelectedPath
            btnDir1.Text = "#folder1#"
        End If
    End Sub

    Private Sub btnDir2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDir2.Click
        Dim FBDiag As New FolderBrowserDialog
        Dim result As Integer = FBDiag.ShowDialog()
        If (result <> DialogResult.Cancel) Then
            CCDir2Result = FBDiag.SelectedPath
            btnDir2.Text = "#folder2#"
        End If
    End Sub

End Class
