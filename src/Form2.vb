''' <summary>
''' Loads the six installer settings through pbsbGetInstallerInfo when the form opens, lets the user
''' edit them, and saves them back through pbsbPutInstallerInfo after a Yes confirmation. QOK is
''' enabled when the password box matches a fixed string on validation. Pressing Enter in that box
''' sends Tab, so leaving the box runs the check.
''' </summary>
Public Class Form2

    Private Sub QCXL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QCXL.Click
        Me.Close()
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stPath As String = ""
        Dim stDB As String = ""
        Dim stTBL As String = ""
        Dim stGengo As String = ""
        Dim sKaigen As String = ""
        Dim sRyakugo As String = ""
        ' The loader fills the six variables ByRef, and any setting it cannot read stays empty,
        ' apart from the table name default it sets itself.
        Call pbsbGetInstallerInfo(stPath, stDB, stTBL, stGengo, sKaigen, sRyakugo)
        QTargetPath.Text = stPath
        QTargetDB.Text = stDB
        QTargetTB.Text = stTBL
        QGengo.Text = stGengo
        QKaigen.Text = sKaigen
        QRyakugou.Text = sRyakugo
    End Sub

    Private Sub QOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QOK.Click
        If MessageBox.Show(Me, "この内容で保存しますか？", "保存確認",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation,
                           MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

            ' The whole settings file is overwritten from all six text boxes, including any that
            ' are empty.
            pbsbPutInstallerInfo(QTargetPath.Text, QTargetDB.Text, QTargetTB.Text, QGengo.Text, QKaigen.Text, QRyakugou.Text)

            Me.Close()
        End If

    End Sub

    Private Sub QPassword_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles QPassword.Validated
        If QPassword.Text = "ADMIN_PASSWORD_PLACEHOLDER" Then
            QOK.Enabled = True
            QOK.Focus()
        End If
    End Sub
    Private Sub QPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles QPassword.KeyDown
        ' Tab moves focus out of QPassword, which raises Validated and runs the password check
        ' above.
        If e.KeyData = Keys.Return Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub QRyakugou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QRyakugou.KeyPress
        ' KeyPress fires before the typed character is inserted, so this converts only the text
        ' already present to narrow upper case. Setting the text moves the caret to the start, so
        ' the caret and selection are put back for the key to act on.
        Dim iStart As Integer = QRyakugou.SelectionStart, iLength As Integer = QRyakugou.SelectionLength
        QRyakugou.Text = StrConv(QRyakugou.Text, vbNarrow).ToUpper()
        QRyakugou.Select(iStart, iLength)
    End Sub
End Class
