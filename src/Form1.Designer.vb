<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.QCXL = New System.Windows.Forms.Button()
        Me.QGetDB = New System.Windows.Forms.Button()
        Me.TargetDB = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Q元号1 = New System.Windows.Forms.TextBox()
        Me.Q元号2 = New System.Windows.Forms.TextBox()
        Me.Q改元日1 = New System.Windows.Forms.TextBox()
        Me.Q終元日1R = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Q改元日2 = New System.Windows.Forms.TextBox()
        Me.QOK = New System.Windows.Forms.Button()
        Me.Q日付OK = New System.Windows.Forms.TextBox()
        Me.Q元号ID1 = New System.Windows.Forms.TextBox()
        Me.Q西暦開始年1 = New System.Windows.Forms.TextBox()
        Me.Q最終年度1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Q最終年度2 = New System.Windows.Forms.TextBox()
        Me.Q西暦開始年2 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.QSelectedID = New System.Windows.Forms.TextBox()
        Me.QDelete = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Q終元日1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.QCLR = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Q略号 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QCXL
        '
        Me.QCXL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.QCXL.Location = New System.Drawing.Point(40, 286)
        Me.QCXL.Name = "QCXL"
        Me.QCXL.Size = New System.Drawing.Size(93, 34)
        Me.QCXL.TabIndex = 0
        Me.QCXL.Text = "閉じる"
        Me.QCXL.UseVisualStyleBackColor = True
        '
        'QGetDB
        '
        Me.QGetDB.Location = New System.Drawing.Point(40, 63)
        Me.QGetDB.Name = "QGetDB"
        Me.QGetDB.Size = New System.Drawing.Size(91, 32)
        Me.QGetDB.TabIndex = 2
        Me.QGetDB.Text = "参照(…)"
        Me.QGetDB.UseVisualStyleBackColor = True
        '
        'TargetDB
        '
        Me.TargetDB.AllowDrop = True
        Me.TargetDB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TargetDB.BackColor = System.Drawing.Color.White
        Me.TargetDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TargetDB.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TargetDB.Location = New System.Drawing.Point(40, 37)
        Me.TargetDB.Name = "TargetDB"
        Me.TargetDB.ReadOnly = True
        Me.TargetDB.Size = New System.Drawing.Size(642, 20)
        Me.TargetDB.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Default"
        '
        'Q元号1
        '
        Me.Q元号1.BackColor = System.Drawing.Color.White
        Me.Q元号1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q元号1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q元号1.Location = New System.Drawing.Point(40, 129)
        Me.Q元号1.Name = "Q元号1"
        Me.Q元号1.ReadOnly = True
        Me.Q元号1.Size = New System.Drawing.Size(50, 20)
        Me.Q元号1.TabIndex = 3
        '
        'Q元号2
        '
        Me.Q元号2.BackColor = System.Drawing.Color.Yellow
        Me.Q元号2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q元号2.Enabled = False
        Me.Q元号2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q元号2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Q元号2.Location = New System.Drawing.Point(40, 184)
        Me.Q元号2.MaxLength = 2
        Me.Q元号2.Name = "Q元号2"
        Me.Q元号2.Size = New System.Drawing.Size(50, 20)
        Me.Q元号2.TabIndex = 7
        '
        'Q改元日1
        '
        Me.Q改元日1.BackColor = System.Drawing.Color.White
        Me.Q改元日1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q改元日1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q改元日1.Location = New System.Drawing.Point(98, 129)
        Me.Q改元日1.Name = "Q改元日1"
        Me.Q改元日1.ReadOnly = True
        Me.Q改元日1.Size = New System.Drawing.Size(81, 20)
        Me.Q改元日1.TabIndex = 4
        '
        'Q終元日1R
        '
        Me.Q終元日1R.BackColor = System.Drawing.Color.White
        Me.Q終元日1R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q終元日1R.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q終元日1R.Location = New System.Drawing.Point(208, 129)
        Me.Q終元日1R.Name = "Q終元日1R"
        Me.Q終元日1R.ReadOnly = True
        Me.Q終元日1R.Size = New System.Drawing.Size(81, 20)
        Me.Q終元日1R.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(185, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "～"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "登録済み最終元号と改元日"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "新元号"
        '
        'Q改元日2
        '
        Me.Q改元日2.BackColor = System.Drawing.Color.Yellow
        Me.Q改元日2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q改元日2.Enabled = False
        Me.Q改元日2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q改元日2.Location = New System.Drawing.Point(121, 184)
        Me.Q改元日2.Name = "Q改元日2"
        Me.Q改元日2.Size = New System.Drawing.Size(81, 20)
        Me.Q改元日2.TabIndex = 9
        '
        'QOK
        '
        Me.QOK.Enabled = False
        Me.QOK.Location = New System.Drawing.Point(121, 210)
        Me.QOK.Name = "QOK"
        Me.QOK.Size = New System.Drawing.Size(81, 34)
        Me.QOK.TabIndex = 10
        Me.QOK.Text = "登 録"
        Me.QOK.UseVisualStyleBackColor = True
        '
        'Q日付OK
        '
        Me.Q日付OK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q日付OK.ForeColor = System.Drawing.Color.Red
        Me.Q日付OK.Location = New System.Drawing.Point(592, 14)
        Me.Q日付OK.Name = "Q日付OK"
        Me.Q日付OK.Size = New System.Drawing.Size(43, 19)
        Me.Q日付OK.TabIndex = 15
        Me.Q日付OK.Visible = False
        '
        'Q元号ID1
        '
        Me.Q元号ID1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q元号ID1.ForeColor = System.Drawing.Color.Red
        Me.Q元号ID1.Location = New System.Drawing.Point(517, 63)
        Me.Q元号ID1.Name = "Q元号ID1"
        Me.Q元号ID1.Size = New System.Drawing.Size(43, 19)
        Me.Q元号ID1.TabIndex = 16
        Me.Q元号ID1.Visible = False
        '
        'Q西暦開始年1
        '
        Me.Q西暦開始年1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q西暦開始年1.ForeColor = System.Drawing.Color.Red
        Me.Q西暦開始年1.Location = New System.Drawing.Point(246, 91)
        Me.Q西暦開始年1.Name = "Q西暦開始年1"
        Me.Q西暦開始年1.Size = New System.Drawing.Size(43, 19)
        Me.Q西暦開始年1.TabIndex = 17
        Me.Q西暦開始年1.Visible = False
        '
        'Q最終年度1
        '
        Me.Q最終年度1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q最終年度1.ForeColor = System.Drawing.Color.Red
        Me.Q最終年度1.Location = New System.Drawing.Point(381, 93)
        Me.Q最終年度1.Name = "Q最終年度1"
        Me.Q最終年度1.Size = New System.Drawing.Size(43, 19)
        Me.Q最終年度1.TabIndex = 18
        Me.Q最終年度1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(161, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 12)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Q西暦開始年1"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(302, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Q最終年度1"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(457, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 12)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Q元号ID1"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(532, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 12)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Q日付OK"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(173, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 12)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Q最終年度2"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(167, 252)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 12)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Q西暦開始年2"
        Me.Label12.Visible = False
        '
        'Q最終年度2
        '
        Me.Q最終年度2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q最終年度2.ForeColor = System.Drawing.Color.Red
        Me.Q最終年度2.Location = New System.Drawing.Point(246, 275)
        Me.Q最終年度2.Name = "Q最終年度2"
        Me.Q最終年度2.Size = New System.Drawing.Size(43, 19)
        Me.Q最終年度2.TabIndex = 24
        Me.Q最終年度2.Visible = False
        '
        'Q西暦開始年2
        '
        Me.Q西暦開始年2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q西暦開始年2.ForeColor = System.Drawing.Color.Red
        Me.Q西暦開始年2.Location = New System.Drawing.Point(246, 250)
        Me.Q西暦開始年2.Name = "Q西暦開始年2"
        Me.Q西暦開始年2.Size = New System.Drawing.Size(43, 19)
        Me.Q西暦開始年2.TabIndex = 23
        Me.Q西暦開始年2.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(314, 129)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(368, 151)
        Me.DataGridView1.TabIndex = 27
        Me.DataGridView1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(566, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 12)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "QSelectedID"
        Me.Label6.Visible = False
        '
        'QSelectedID
        '
        Me.QSelectedID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QSelectedID.ForeColor = System.Drawing.Color.Red
        Me.QSelectedID.Location = New System.Drawing.Point(517, 91)
        Me.QSelectedID.Name = "QSelectedID"
        Me.QSelectedID.Size = New System.Drawing.Size(43, 19)
        Me.QSelectedID.TabIndex = 28
        Me.QSelectedID.Visible = False
        '
        'QDelete
        '
        Me.QDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QDelete.Enabled = False
        Me.QDelete.Location = New System.Drawing.Point(601, 286)
        Me.QDelete.Name = "QDelete"
        Me.QDelete.Size = New System.Drawing.Size(81, 34)
        Me.QDelete.TabIndex = 30
        Me.QDelete.TabStop = False
        Me.QDelete.Text = "元号削除"
        Me.QDelete.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(125, 169)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(164, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "改元日を西暦で入力して下さい。"
        '
        'Q終元日1
        '
        Me.Q終元日1.BackColor = System.Drawing.Color.White
        Me.Q終元日1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q終元日1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q終元日1.ForeColor = System.Drawing.Color.Red
        Me.Q終元日1.Location = New System.Drawing.Point(208, 224)
        Me.Q終元日1.Name = "Q終元日1"
        Me.Q終元日1.ReadOnly = True
        Me.Q終元日1.Size = New System.Drawing.Size(81, 20)
        Me.Q終元日1.TabIndex = 32
        Me.Q終元日1.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(210, 209)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 12)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Q終元日1"
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(527, 330)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(193, 12)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Copyright ©DORRODOR All Rights Reserved."
        '
        'QCLR
        '
        Me.QCLR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QCLR.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.QCLR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.QCLR.ForeColor = System.Drawing.Color.White
        Me.QCLR.Location = New System.Drawing.Point(638, 63)
        Me.QCLR.Name = "QCLR"
        Me.QCLR.Size = New System.Drawing.Size(44, 25)
        Me.QCLR.TabIndex = 35
        Me.QCLR.Text = "クリア"
        Me.QCLR.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(94, 169)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "略号"
        '
        'Q略号
        '
        Me.Q略号.BackColor = System.Drawing.Color.Yellow
        Me.Q略号.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Q略号.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Q略号.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.Q略号.Location = New System.Drawing.Point(96, 184)
        Me.Q略号.MaxLength = 1
        Me.Q略号.Name = "Q略号"
        Me.Q略号.Size = New System.Drawing.Size(18, 20)
        Me.Q略号.TabIndex = 8
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(719, 343)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Q略号)
        Me.Controls.Add(Me.QCLR)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Q終元日1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.QDelete)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.QSelectedID)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Q最終年度2)
        Me.Controls.Add(Me.Q西暦開始年2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Q最終年度1)
        Me.Controls.Add(Me.Q西暦開始年1)
        Me.Controls.Add(Me.Q元号ID1)
        Me.Controls.Add(Me.Q日付OK)
        Me.Controls.Add(Me.QOK)
        Me.Controls.Add(Me.Q改元日2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Q終元日1R)
        Me.Controls.Add(Me.Q改元日1)
        Me.Controls.Add(Me.Q元号2)
        Me.Controls.Add(Me.Q元号1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TargetDB)
        Me.Controls.Add(Me.QGetDB)
        Me.Controls.Add(Me.QCXL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(735, 382)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "元号表管理"
        Me.TopMost = True
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents QCXL As System.Windows.Forms.Button
    Friend WithEvents QGetDB As System.Windows.Forms.Button
    Friend WithEvents TargetDB As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Q元号1 As System.Windows.Forms.TextBox
	Friend WithEvents Q元号2 As System.Windows.Forms.TextBox
	Friend WithEvents Q改元日1 As System.Windows.Forms.TextBox
	Friend WithEvents Q終元日1R As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Q改元日2 As System.Windows.Forms.TextBox
	Friend WithEvents QOK As System.Windows.Forms.Button
    Friend WithEvents Q日付OK As System.Windows.Forms.TextBox
    Friend WithEvents Q元号ID1 As System.Windows.Forms.TextBox
    Friend WithEvents Q西暦開始年1 As System.Windows.Forms.TextBox
    Friend WithEvents Q最終年度1 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Q最終年度2 As System.Windows.Forms.TextBox
    Friend WithEvents Q西暦開始年2 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents QSelectedID As System.Windows.Forms.TextBox
    Friend WithEvents QDelete As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Q終元日1 As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents QCLR As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Q略号 As System.Windows.Forms.TextBox

End Class
