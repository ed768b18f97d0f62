' The start, the settings file JKE3012.inf and its dialog.
Public Class StartTests

    ''' <summary>
    ''' The settings file lives beside the program, under the name held in stIniFile.
    ''' </summary>
    Private ReadOnly settingsFile As String = IO.Path.Combine(My.Application.Info.DirectoryPath, stIniFile)

    <Fact>
    Public Sub MainWindowShowsTheVersionInItsTitle()
        Using form = OpenForm()
            ' The title carries the assembly's informational version.
            Dim version = GetType(Form1).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False)(0).InformationalVersion
            Assert.Equal("元号表管理　(ﾊﾞｰｼﾞｮﾝ " & version & ")", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsSavedAsTheDialogSavesThemAreReadBack()
        Try
            pbsbPutInstallerInfo("C:\寺院管理", "gengo.mdb", "MTB021_元号", "令和", "2019/05/01", "R")
            ' The key names must not appear in plain text, because the file is stored encrypted.
            Assert.DoesNotContain("targetpath", IO.File.ReadAllText(settingsFile))
            Dim stPath = "", stDB = "", stTBL = "", stGengo = "", sKaigen = "", sRyakugo = ""
            pbsbGetInstallerInfo(stPath, stDB, stTBL, stGengo, sKaigen, sRyakugo)
            Assert.Equal({"C:\寺院管理", "gengo.mdb", "MTB021_元号", "令和", "2019/05/01", "R"}, {stPath, stDB, stTBL, stGengo, sKaigen, sRyakugo})
        Finally
            ' The file is deleted in Finally so later tests start without settings.
            IO.File.Delete(settingsFile)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsUnderAnotherPasswordOrMissingLeaveTheDefaults()
        Try
            ' A file encrypted with a different password, holding two settings keys.
            IO.File.WriteAllText(settingsFile, New Encrypt_Decrypt("another password").EncryptData("targetpath=x" & vbCrLf & "genomei=y"))
            For Each present In {True, False}
                If Not present Then IO.File.Delete(settingsFile)
                Dim stPath = "p", stDB = "d", stTBL = "t", stGengo = "g", sKaigen = "k", sRyakugo = "r"
                Using answers As New Answers()
                    pbsbGetInstallerInfo(stPath, stDB, stTBL, stGengo, sKaigen, sRyakugo)
                    ' A file that fails to decrypt is reported in one message box; a missing file
                    ' shows none.
                    Assert.Equal(If(present, 1, 0), answers.Captions.Count)
                End Using
                ' In both cases path and database come back empty and the table gets its default,
                ' while era name, start date and abbreviation keep the caller's values.
                Assert.Equal({"", "", "MTB021_元号", "g", "k", "r"}, {stPath, stDB, stTBL, stGengo, sKaigen, sRyakugo})
            Next
        Finally
            IO.File.Delete(settingsFile)
        End Try
    End Sub

    ' Each key reaches the box as the character message that a key press sends it.
    <Fact>
    Public Sub AbbreviationTypedIntoTheSettingsDialogCanBeErased()
        Using dialog As New Form2()
            dialog.Show()
            For Each key In "r" & ChrW(8) & "h"
                ' &H102 is WM_CHAR, and ChrW(8) is backspace, so "r" is typed and then erased
                ' before "h".
                CallPrivate(dialog.QRyakugou, "WndProc", Message.Create(dialog.QRyakugou.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero))
            Next
            Assert.Equal("h", dialog.QRyakugou.Text)
        End Using
    End Sub

End Class
