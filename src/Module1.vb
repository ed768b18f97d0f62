''' <summary>
''' Stores the installer settings in an encrypted file beside the executable. pbsbPutInstallerInfo
''' joins key=value lines with CRLF, encrypts them with Encrypt_Decrypt under strMyPwd and
''' overwrites the file. pbsbGetInstallerInfo decrypts the file with the same password, splits it
''' into lines, and copies the recognised keys into its ByRef arguments. Both methods must agree on
''' the key names and the password.
''' </summary>
Module Module1

    Public Const strMyPwd As String = "ENCRYPTION_PASSWORD_PLACEHOLDER"
    Public Const stIniFile As String = "JKE3012.inf"

    Public Sub pbsbGetInstallerInfo(ByRef stPath As String, ByRef stDB As String, ByRef stTBL As String, ByRef stGengo As String, ByRef sKaigen As String, ByRef sRyakugo As String)
        Dim sArray() As String

        stPath = ""
        stDB = ""
        ' These defaults remain if the file is missing or a key is absent, while stGengo, sKaigen
        ' and sRyakugo keep whatever the caller passed.
        stTBL = "MTB021_元号"

        ' The outer handler silently swallows other failures, such as a missing file, so the
        ' defaults are kept.
        Try
            '   暗号化されたファイルを文字列に読み込む
            Dim stString As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\" & stIniFile)
            Dim cl As New Encrypt_Decrypt(strMyPwd)
            Try
                sArray = Split(cl.DecryptData(stString), vbCrLf)
                For ii As Int16 = LBound(sArray) To UBound(sArray)
                    ' Only the text between the first and second "=" is kept, so "targetpath=a=b"
                    ' gives "a". Lines with unknown keys are skipped.
                    Dim wk() As String = Split(sArray(ii), "=")
                    Select Case wk(0)
                        Case "targetpath"
                            stPath = wk(1)
                        Case "targetDB"
                            stDB = wk(1)
                        Case "targetTable"
                            stTBL = wk(1)
                        Case "genomei"
                            stGengo = wk(1)
                        Case "kaigenbi"
                            sKaigen = wk(1)
                        Case "ryakugo"
                            sRyakugo = wk(1)
                    End Select
                Next
            Catch ex As System.Security.Cryptography.CryptographicException
                MsgBox("The data could not be decrypted with the password.")
                Exit Sub
            End Try
        Catch ex As Exception
        End Try

    End Sub


    Public Sub pbsbPutInstallerInfo(ByRef stPath As String, ByRef stDB As String, ByRef stTBL As String, ByRef stGengo As String, ByRef sKaigen As String, ByRef sRyakugo As String)
        ' Key order does not matter, because the reader matches each line by its name.
        Dim stData As String = _
            "targetpath=" & stPath & vbCrLf & _
            "targetDB=" & stDB & vbCrLf & _
            "targetTable=" & stTBL & vbCrLf & _
            "genomei=" & stGengo & vbCrLf & _
            "ryakugo=" & sRyakugo & vbCrLf & _
            "kaigenbi=" & sKaigen

        Dim cl As New Encrypt_Decrypt(strMyPwd)
        Dim data = cl.EncryptData(stData)
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\" & stIniFile, data, False)

    End Sub

End Module
