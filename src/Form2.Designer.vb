<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.QTargetPath = New System.Windows.Forms.TextBox()
        Me.QTargetDB = New System.Windows.Forms.TextBox()
        Me.QTargetTB = New System.Windows.Forms.TextBox()
        Me.QGengo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.QKaigen = New System.Windows.Forms.TextBox()
        Me.QCXL = New System.Windows.Forms.Button()
        Me.QOK = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.QPassword = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.QRyakugou = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'QTargetPath
        '
        Me.QTargetPath.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QTargetPath.Location = New System.Drawing.Point(108, 30)
        Me.QTargetPath.Name = "QTargetPath"
        Me.QTargetPath.Size = New System.Drawing.Size(138, 21)
        Me.QTargetPath.TabIndex = 0
        '
        'QTargetDB
        '
        Me.QTargetDB.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QTargetDB.Location = New System.Drawing.Point(108, 54)
        Me.QTargetDB.Name = "QTargetDB"
        Me.QTargetDB.Size = New System.Drawing.Size(138, 21)
        Me.QTargetDB.TabIndex = 1
        '
        'QTargetTB
        '
        Me.QTargetTB.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QTargetTB.Location = New System.Drawing.Point(108, 78)
        Me.QTargetTB.Name = "QTargetTB"
        Me.QTargetTB.Size = New System.Drawing.Size(138, 21)
        Me.QTargetTB.TabIndex = 2
        '
        'QGengo
        '
        Me.QGengo.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QGengo.Location = New System.Drawing.Point(108, 102)
        Me.QGengo.Name = "QGengo"
        Me.QGengo.Size = New System.Drawing.Size(138, 21)
        Me.QGengo.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "targetpath"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "targetDB"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "targetTable"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 14)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "genomei"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 14)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "kaigenbi"
        '
        'QKaigen
        '
        Me.QKaigen.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QKaigen.Location = New System.Drawing.Point(108, 150)
        Me.QKaigen.Name = "QKaigen"
        Me.QKaigen.Size = New System.Drawing.Size(138, 21)
        Me.QKaigen.TabIndex = 5
        '
        'QCXL
        '
        Me.QCXL.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QCXL.Location = New System.Drawing.Point(108, 212)
        Me.QCXL.Name = "QCXL"
        Me.QCXL.Size = New System.Drawing.Size(61, 31)
        Me.QCXL.TabIndex = 8
        Me.QCXL.Text = "ｷｬﾝｾﾙ"
        Me.QCXL.UseVisualStyleBackColor = True
        '
        'QOK
        '
        Me.QOK.Enabled = False
        Me.QOK.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QOK.Location = New System.Drawing.Point(175, 212)
        Me.QOK.Name = "QOK"
        Me.QOK.Size = New System.Drawing.Size(60, 31)
        Me.QOK.TabIndex = 7
        Me.QOK.Text = "保 存"
        Me.QOK.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 14)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Password"
        '
        'QPassword
        '
        Me.QPassword.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QPassword.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.QPassword.Location = New System.Drawing.Point(108, 174)
        Me.QPassword.Name = "QPassword"
        Me.QPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.QPassword.Size = New System.Drawing.Size(138, 21)
        Me.QPassword.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(30, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 14)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "ryakugou"
        '
        'QRyakugou
        '
        Me.QRyakugou.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QRyakugou.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.QRyakugou.Location = New System.Drawing.Point(108, 126)
        Me.QRyakugou.MaxLength = 1
        Me.QRyakugou.Name = "QRyakugou"
        Me.QRyakugou.Size = New System.Drawing.Size(138, 21)
        Me.QRyakugou.TabIndex = 4
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 255)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.QRyakugou)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.QPassword)
        Me.Controls.Add(Me.QOK)
        Me.Controls.Add(Me.QCXL)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.QKaigen)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.QGengo)
        Me.Controls.Add(Me.QTargetTB)
        Me.Controls.Add(Me.QTargetDB)
        Me.Controls.Add(Me.QTargetPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Default To Settint.ini"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents QTargetPath As System.Windows.Forms.TextBox
    Friend WithEvents QTargetDB As System.Windows.Forms.TextBox
    Friend WithEvents QTargetTB As System.Windows.Forms.TextBox
    Friend WithEvents QGengo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents QKaigen As System.Windows.Forms.TextBox
    Friend WithEvents QCXL As System.Windows.Forms.Button
    Friend WithEvents QOK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents QPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents QRyakugou As System.Windows.Forms.TextBox
End Class
