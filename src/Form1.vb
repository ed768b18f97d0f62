' Lets a user pick a database file holding an era (元号) table, shows the newest era and the full
' list in a grid, and appends a new era or deletes the newest one. A file can arrive from the
' command line at startup, from the open dialog or by drag and drop. Each of these routes calls
' pvfncIsDbCorrect, which builds cnstring, ensures the 略号 column, loads the newest row into the
' Q…1 boxes and binds the grid. pvsbSetDefault and pvfncDateIsCorrect then fill and check the
' new-era inputs. State passes between handlers through hidden text boxes: Q日付OK holds -1 for a
' valid date and 0 otherwise, Q元号ID1 holds the newest ID and QSelectedID holds -9 when no row is
' chosen. QOK_Click and QDelete_Click rely on cnstring and those boxes, so a successful
' pvfncIsDbCorrect must come first.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Public Class Form1
    ''' <summary>
    ''' Set by pvfncIsDbCorrect and reused for every later connection, so it only holds a usable
    ''' value after a file has been checked.
    ''' </summary>
    Dim cnstring As String
	Dim Prvd As String = "Microsoft.ACE.OLEDB.12.0"

    ''' <summary>
    ''' stDefaultPath and stTargetDB come from startup. stTargetTBL is the table name put into every
    ''' SQL statement.
    ''' </summary>
    Dim stDefaultPath As String
    Dim stTargetDB As String
    Dim stTargetTBL As String
    ''' <summary>
    ''' Folder of the last file picked in the open dialog, with a trailing backslash; it takes
    ''' precedence as the dialog's start folder.
    ''' </summary>
    Dim stPrePath As String

    ''' <summary>
    ''' Defaults that pvsbSetDefault copies into the new-era inputs; a blank value leaves that input
    ''' as it is.
    ''' </summary>
    Dim sGengomei As String = ""
    Dim sKaigenbi As String = ""
    Dim sRyakugou As String = ""

    ''' <summary>
    ''' Label text: message 0 is shown when no valid file is loaded, message 1 once a file is
    ''' loaded.
    ''' </summary>
    Private stFileMsg0 As String = "編集する元号表ﾃﾞｰﾀを指定して下さい。（【参照】または ここへドラッグアンドドロップ）"
    Private stFileMsg1 As String = "この元号表ﾃﾞｰﾀを編集します。（データの変更は【参照】または ここへドラッグアンドドロップ）"

    Private Sub QCXL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QCXL.Click
        Application.Exit()
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' More than one process with this executable's name means another instance is already
        ' running; End then stops this one at once.
        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show(Me, "ｼｽﾃﾑは既に起動されています。" & vbCr & "（ﾀｽｸﾊﾞｰ等をご確認下さい)", "起動中", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        Dim v As System.Version = New System.Version(Application.ProductVersion)
        Me.Text = Me.Text + "　(ﾊﾞｰｼﾞｮﾝ " + v.ToString + ")"

        ' Hidden boxes act as shared state: 0 means no era is loaded or the date is not valid, and
        ' -9 means no grid row is selected.
        Q元号ID1.Text = 0
        Q日付OK.Text = 0
        QSelectedID.Text = -9


        pbsbGetInstallerInfo(stDefaultPath, stTargetDB, stTargetTBL, sGengomei, sKaigenbi, sRyakugou)

        ' Element 0 is the executable path, so argument 1 is the database path, 2 the change date
        ' and 3 the era name; each one overrides the value gathered just above.
        Dim cmds() As String = Environment.GetCommandLineArgs()

        If cmds.Length > 1 Then
            Dim stCmd As String = cmds(1)
            ' Dir returns an empty string for a missing file; both values are then cleared so that
            ' no search is run for it.
            If Dir(stCmd, FileAttribute.Normal) <> "" Then
                stDefaultPath = System.IO.Path.GetDirectoryName(stCmd)
                stTargetDB = System.IO.Path.GetFileName(stCmd)
            Else
                stDefaultPath = ""
                stTargetDB = ""
            End If
            If cmds.Length > 2 Then
                sKaigenbi = cmds(2)
            End If

            If cmds.Length > 3 Then
                sGengomei = cmds(3)
            End If
        End If

        ' Without a folder, the executable's own folder is used as the search root.
        If stDefaultPath = "" Then
            stDefaultPath = My.Application.Info.DirectoryPath
        End If
        If stDefaultPath <> "" And stTargetDB <> "" Then
            ' Searches the folder and all of its subfolders for the name; the result is empty when
            ' nothing is found.
            TargetDB.Text = SearchFile(stDefaultPath, stTargetDB)
        End If


        Me.Label1.Text = Me.stFileMsg0
		' A valid file enables the inputs and pre-fills them; an invalid one puts every field back
		' in the no-file state.
		If TargetDB.Text <> "" Then
            If pvfncIsDbCorrect(TargetDB.Text) Then
                Q元号2.Enabled = True
                Q改元日2.Enabled = True
                Q略号.Enabled = True
                Me.QDelete.Enabled = False
                pvsbSetDefault(0)
                Me.Label1.Text = Me.stFileMsg1
                Me.Label1.Refresh()
                Q元号2.Focus()
                Exit Sub
            Else
                TargetDB.Text = ""
                QSelectedID.Text = -9
                Me.Label1.Text = Me.stFileMsg0

                Q元号ID1.Text = 0
                Q元号1.Text = ""
                Q改元日1.Text = ""
                Q終元日1R.Text = ""

                Q元号2.Text = ""
                Q改元日2.Text = ""
                Q元号2.Enabled = False
                Q改元日2.Enabled = False

                Q略号.Text = ""
                Q略号.Enabled = False

                Me.QDelete.Enabled = False
            End If
        End If

    End Sub

    '****************************************************************
    '*
    '*         機能  : ファイルを検索する
    '*                 添付インストーラとの共通関数
    '*         入力  : DirectryPath  STR : ファイル検索場所
    '*                 str           STR : ファイル名
    '*         出力  : ファイルパス名 / 中止は""
    '*         備考  :
    '*
    '****************************************************************
    Private Function SearchFile(ByRef DirectryPath As String, ByRef str As String) As String

        ' Builds the full pattern path and has SchFile collect matches into a 1000-slot array,
        ' with subfolder search on. It returns the last entry collected. Because each folder's own
        ' files are listed before its subfolders are searched, a file present both in the root and
        ' in sub\ yields the sub\ path.
        SearchFile = ""
        Dim fnmax As Integer
        Dim str_Dir_List(999) As String
		Dim nm As String = DirectryPath + "\" + str
        Dim sb As Boolean = True

        ' A late-bound FileSystemObject; SchFile uses it only to enumerate subfolders.
        Dim fs = CreateObject("Scripting.FileSystemObject")

        fnmax = -1
		' A success with fnmax still at -1 means the search ran but matched nothing.
		If SchFile(fs, nm, sb, str_Dir_List, fnmax) Then
			If fnmax = -1 Then
                SearchFile = ""
				Exit Function
			Else
				SearchFile = str_Dir_List(fnmax)
			End If
        Else
            SearchFile = ""
			Exit Function
		End If

	End Function

	' 下位のフォルダへのファイル検索
	' 検索条件を渡し、該当ファイルの配列と最大要素数を返す
	' fs SystemFileSystem  IN
	' org               String IN  検索条件(1)
	' sb                bool   IN  T:下位階層を検索する, F:検索しない
	' fnm               String out 検索されたファイル名を格納
	' fnmmax            long   out 検索されたファイル名の最大要素数(-1で該当なし)
	Private Function SchFile(ByRef fs As Object, ByRef org As String, ByRef sb As Boolean, ByRef fnm() As String, ByRef fnmmax As Integer) As Boolean

		' Under Resume Next errors do not stop execution. They are checked explicitly after each
		' array store (an index past 999 raises one) and after GetFolder.
		SchFile = False
		On Error Resume Next

		' Splits org at its last backslash into the folder p1, which keeps the trailing backslash,
		' and the pattern p2. A path with no backslash returns False without searching.
		Dim rc As Integer = InStrRev(org, "\")
		If rc > 0 Then
			Dim p1 As String = Microsoft.VisualBasic.Left(org, rc)
			Dim p2 As String = Microsoft.VisualBasic.Right(org, Len(org) - rc)
			If p2 = "" Then
				p2 = "*.*"
			End If

			Dim p0 As Integer
			Dim p00 As Integer
			' Lets the window process messages during a possibly long recursive search.
			System.Windows.Forms.Application.DoEvents()
			' The attribute flags make read-only, hidden and system files match too. Each later
			' argument-less Dir call continues this enumeration, and it finishes before any
			' recursion starts a new one.
			Dim fname As String = Dir(org, vbNormal + vbReadOnly + vbHidden + vbSystem)
			Do While fname <> ""
				If p0 > 20 Then
					p0 = 0
					p00 = p00 + 1
				End If
				p0 = p0 + 1
				If p00 > 5 Then
					p00 = 1
				End If

				' fnmmax and fnm are passed ByRef down the recursion, so every level appends to
				' the same array.
				fnmmax = fnmmax + 1
				fnm(fnmmax) = p1 & fname
				If Err.Number Then
					MessageBox.Show(Me, "ファイル名バッファオーバー", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Function
				End If

				fname = Dir()
			Loop

			If sb Then
				Dim folder As Object
				Dim subf As Object
				Dim fc As Object

				' A folder that cannot be opened makes this level return False, which also aborts
				' every caller.
				folder = fs.GetFolder(p1)
				If Err.Number Then
					Exit Function
				End If
				fc = folder.SubFolders
				For Each subf In fc
					If p0 > 20 Then
						p0 = 0
						p00 = p00 + 1
					End If
					p0 = p0 + 1
					If p00 > 5 Then
						p00 = 1
					End If
					' Searches each subfolder with the same file pattern; one failure stops the
					' rest of the enumeration.
					If SchFile(fs, p1 & subf.Name & "\" & p2, sb, fnm, fnmmax) = False Then
						Exit Function
					End If
				Next
			End If
			On Error GoTo 0

			SchFile = True
		End If

	End Function

    Private Sub QGetDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QGetDB.Click

		' Start folder precedence: the remembered stPrePath, then the folder of the file already
		' shown, then stDefaultPath, then Documents. For C:\寺院管理 it falls back to
		' Documents\寺院管理データ, or to Documents itself, when the folder is missing.
		Dim TempPath As String
		TempPath = ""
		Dim OpenFileDialog1 As New OpenFileDialog
		OpenFileDialog1.FileName = stTargetDB		'先の画面で指定したDBをデフォルト値とする

		If stPrePath = "" Then
			If TargetDB.Text = "" Then
				If Not stDefaultPath = "" Then
					If stDefaultPath = "C:\寺院管理" Then
						If System.IO.Directory.Exists(stDefaultPath) Then
							OpenFileDialog1.InitialDirectory = stDefaultPath
						Else
							' SpecialFolder.Personal is the user's Documents folder.
							TempPath = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
							TempPath = TempPath & "\寺院管理データ"
							If System.IO.Directory.Exists(TempPath) Then
							Else
								TempPath = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
							End If

							OpenFileDialog1.InitialDirectory = TempPath
						End If
					Else
						OpenFileDialog1.InitialDirectory = stDefaultPath
					End If
                Else
					'ドキュメント
					OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
				End If
            Else
				'画面で既に指定されたDBパスをデフォルト値とする
				OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(TargetDB.Text)
			End If
        Else
            OpenFileDialog1.InitialDirectory = stPrePath
        End If

		OpenFileDialog1.Filter = "元号表データファイル(*.wbd;*.mdb)|*.wbd;*.mdb|すべてのファイル(*.*)|*.*"
		OpenFileDialog1.FilterIndex = 1

		OpenFileDialog1.Title = "元号表のファイルを選択してください"
		' Restores the process's current directory after the dialog closes.
		OpenFileDialog1.RestoreDirectory = True

		OpenFileDialog1.CheckFileExists = True
		OpenFileDialog1.CheckPathExists = True

		Dim errText As String = ""
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			Dim stDB As String
			' Removing the name that Dir returns for the chosen file leaves its folder to
			' remember, e.g. C:\data\x.wbd gives C:\data\.
			stDB = OpenFileDialog1.FileName

            'パスを記憶
            stPrePath = Replace(stDB, Dir(stDB, FileAttribute.Directory), "")

			' Any previous row selection is invalid for the newly chosen file.
			Me.QDelete.Enabled = False
			QSelectedID.Text = -9


			TargetDB.Text = OpenFileDialog1.FileName

			If pvfncIsDbCorrect(stDB) Then
                Q元号2.Enabled = True
                Q改元日2.Enabled = True
                Q略号.Enabled = True
                Me.Label1.Text = Me.stFileMsg1
                Me.Label1.Refresh()
                pvsbSetDefault(0)
				Exit Sub
			Else
				' The OK button is turned off so that no insert can be made against a rejected
				' file.
				If QOK.Enabled Then
					QOK.Enabled = False
				End If

				errText = TargetDB.Text
				TargetDB.Text = ""
				Q元号ID1.Text = 0
				Q元号1.Text = ""
				Q改元日1.Text = ""
				Q終元日1R.Text = ""

				Q元号2.Text = ""
				Q改元日2.Text = ""
				Q元号2.Enabled = False
				Q改元日2.Enabled = False

				Q略号.Text = ""
				Q略号.Enabled = False

				Me.QDelete.Enabled = False

				Me.Label1.Text = Me.stFileMsg0
                Me.Label1.Refresh()

                MessageBox.Show(Me, errText + vbCr + vbCr + "指定のファイルには元号データはありません。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DataGridView1.DataSource = Nothing
                Exit Sub
            End If


        Else
            Exit Sub
        End If

    End Sub

#Region "pvfncIsDbCorrect"
    Private Function pvfncIsDbCorrect(ByVal stDB As String) As Boolean

		' Returns True only when the table has at least one row. Errors 5 and 3343 return False
		' silently; other errors show their number and text first, then return False.
		On Error GoTo IdentErr
		pvfncIsDbCorrect = False

        Dim Con As New OleDbConnection

		' Stored in cnstring so that the add, delete and duplicate-check routines open the same
		' file later.
		cnstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & stDB & ";" & _
					"Jet OLEDB:Database Password=" & "<database-password>" & ";"	'TOOL021読み込みの準備としてtrap外し 

		Con.ConnectionString = cnstring
		Con.Open()

		Dim dr As OleDbDataReader

	
		Dim sqlstr As String

        Dim iRet As Integer = 0
        ' pvsbUpdateTable sets -1 only when the table has a row; an empty table skips straight to
        ' cleanup and returns False.
        Call pvsbUpdateTable(Con, iRet)
        If iRet <> -1 Then
            GoTo ExitIdentErr
        End If
		' Sorting by descending ID makes the first row read the newest era.
		sqlstr = "SELECT * FROM " & stTargetTBL & " ORDER BY 元号ID DESC"

		Dim cmd1 As OleDbCommand = Con.CreateCommand
		cmd1.CommandText = sqlstr

		dr = cmd1.ExecuteReader

		If dr.Read = True Then
			' The newest row is copied into the Q…1 boxes; QOK_Click and pvfncDateIsCorrect later
			' read these values.
			Q元号ID1.Text = dr("元号ID")
			Q元号1.Text = dr("元号")
			Q改元日1.Text = dr("西暦開始日")		'西暦
            Q終元日1.Text = dr("西暦終了日")		'西暦

			' An end date after 2999/1/1 marks the era still open, such as the 9999/12/31 written
			' by an add or a delete, and is shown as a dash.
			If dr("西暦終了日") > #1/1/2999# Then
				Q終元日1R.Text = "  -"
			Else
				Q終元日1R.Text = dr("西暦終了日")		'西暦
			End If
			Q西暦開始年1.Text = dr("西暦開始年")	'西暦
			Q最終年度1.Text = dr("最終年度")	'西暦

			pvfncIsDbCorrect = True
            '何を表示するか ///////////////////////
            sqlstr = "SELECT 元号ID, 元号, IIf([西暦開始日]<#1868/1/1#,'-',[略号]) AS 略号, 西暦開始日 AS 改元日, " & _
                        "IIf([西暦終了日]>#1/1/2999#,'-',[西暦終了日]) AS 終元日, " & _
                        "IIf([最終年度]>999,'-',[最終年度]) AS 年数 " & _
                        "FROM " & stTargetTBL & " WHERE 元号ID <> 0 ORDER BY 元号ID DESC"

            ' The grid query shows a dash for 略号 before 1868/1/1, for an open end date and for a
            ' year count over 999. It skips ID 0 and is filled through its own connection built
            ' from cnstring.
            Dim dsadp As New OleDbDataAdapter(sqlstr, cnstring)
            Dim dt As New DataTable()

            dsadp.Fill(dt)
            Dim bS As New BindingSource
            bS.DataSource = dt

            ' Column 0 holds 元号ID; it is hidden but still read by the RowEnter handler.
            With DataGridView1
                .DataSource = bS
                .RowHeadersWidth = 22
                .Columns(0).Visible = False
                .Columns(1).Width = 50
                .Columns(2).Width = 28
                .Columns(3).Width = 85
                .Columns(4).Width = 85
                .Columns(5).Width = 55
            End With

        End If

		dr.Close()
		dr = Nothing

		Me.QDelete.Enabled = False

' Each path, including the error paths through Resume, closes and disposes the connection here.
ExitIdentErr:
        Con.Close()
        Con.Dispose()

        Exit Function

IdentErr:
		Select Case Err.Number
			Case 5
				Resume ExitIdentErr
            Case 3343   'データベースファイル異常
                Resume ExitIdentErr
			Case Else
                MessageBox.Show(Me, Err.Number & " " & Err.Description, 0, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Resume ExitIdentErr
        End Select

    End Function
#End Region

    '****************************************************************
    '*
    '*         機能  : テーブル項目入れ替え
    '*         入力  : 
    '*         出力  : 
    '*         備考  : 2019/5/11 “略号” をチェックして無ければ追加、名前の空は略号Upadte
    '*
    '****************************************************************
    Private Sub pvsbUpdateTable(ByVal Con As OleDbConnection, ByRef iRet As Integer)
        ' iRet becomes -1 only when the table has a row. Only then is the 略号 column added and
        ' filled, and a failing ALTER, for example when the column already exists, is swallowed.
        iRet = 0
        Dim sqlstr As String
        sqlstr = "SELECT * FROM " & stTargetTBL & " ORDER BY 元号ID DESC"

        Dim cmd1 As OleDbCommand = Con.CreateCommand
        cmd1.CommandText = sqlstr

        Dim dr As OleDbDataReader = cmd1.ExecuteReader

        If dr.Read = True Then
            iRet = -1
        End If
        dr.Close()
        dr = Nothing

        '追加
        If iRet = -1 Then
            Try
                sqlstr = "ALTER TABLE " & stTargetTBL & " ADD 略号 NVARCHAR(2)"
                Dim cmd3 As OleDbCommand = Con.CreateCommand
                cmd3.CommandText = sqlstr
                cmd3.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End If


        '更新
        If iRet = -1 Then
            Try
                ' Fills only the empty abbreviations: 明治 M, 大正 T, 昭和 S, 平成 H, and any other era
                ' its first character, so 令和 gets 令.
                sqlstr = "UPDATE " & stTargetTBL & " SET 略号 = IIf([元号]='明治','M',IIf([元号]='大正','T',IIf([元号]='昭和','S',IIf([元号]='平成','H',Mid([元号], 1, 1))))) WHERE [略号] Is Null"
                Dim cmd4 As OleDbCommand = Con.CreateCommand
                cmd4.CommandText = sqlstr
                cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End If

    End Sub

    '
    Private Sub Q改元日2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Q改元日2.KeyPress
		' Enter in the date box checks the date and may enable OK.
		If e.KeyChar = Chr(13) Then
			If pvfncDateIsCorrect() Then
                pvsbSetOK()
            End If
        End If

    End Sub
#Region "Q元号2_KeyPress"
    Private Sub Q元号2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Q元号2.KeyPress
        ' Enter in the name box re-evaluates OK and moves on to the abbreviation.
        If e.KeyChar = Chr(13) Then
			pvsbSetOK()
			Q略号.Focus()
		End If
	End Sub
#End Region
    '
    Private Sub Q略号_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Q略号.KeyPress
		' The abbreviation is converted to half-width upper case, so a full-width ｈ becomes H. The
		' OK check before it needs only a non-empty value.
		If e.KeyChar = Chr(13) Then
			pvsbSetOK()
            Q略号.Text = StrConv(Q略号.Text, VbStrConv.Narrow).ToUpper

            Q改元日2.Focus()
		End If
	End Sub
	'
	Private Sub pvsbSetOK()
		' OK is enabled only with a name, an abbreviation and Q日付OK at -1; the text is converted
		' to a number for the comparison.
		If Q元号2.Text <> "" And Q略号.Text <> "" And Q日付OK.Text = -1 Then
			QOK.Enabled = True
			QOK.Focus()
		Else
			QOK.Enabled = False
		End If
	End Sub

	Private Sub QOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QOK.Click

		' The checks are repeated because OK can be clicked directly. pvfncDateIsCorrect also
		' recomputes the previous era's end date and year count used below.
		On Error GoTo IdentErr
		Dim Con As New OleDbConnection

        If Q元号2.Text = "" Then
			MessageBox.Show(Me, "新元号は省略できません", "元号なし", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Q元号2.Focus()
            Exit Sub
        End If
        If Q改元日2.Text = "" Then
            MessageBox.Show(Me, "改元日は省略できません", "改元日なし", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Q改元日2.Focus()
            Exit Sub
        End If
		If Q略号.Text = "" Then
			MessageBox.Show(Me, "略号は省略できません", "略号なし", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Q改元日2.Focus()
			Exit Sub
		End If

		If Not pvfncDateIsCorrect() Then
            Q改元日2.Focus()
            Exit Sub
        End If
        If pvfncExistGengo() Then
            MessageBox.Show(Me, Q元号2.Text & "は登録があります", "同じ元号は使えません", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Q元号2.Focus()
            Exit Sub
		End If

		Dim stKGN As String
		stKGN = Q元号2.Text
		If MessageBox.Show(Me, "元号：" & Q元号2.Text & "(" & Q略号.Text & ")　改元日：" & Q改元日2.Text & vbCrLf & "この新元号を追加しますか？", _
											"元号追加確認", _
											MessageBoxButtons.YesNo, _
											MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
		Else
			Exit Sub
		End If

		Con.ConnectionString = cnstring
		Con.Open()

		' The current newest era, matched by Q元号ID1, is closed first with the day before the
		' change date and its year count.
		Dim sqlstr As String

        '旧データ更新
        sqlstr = "UPDATE " & stTargetTBL & " SET 西暦終了日='" & Q終元日1.Text & "', " & _
                   "最終年度=" & Q最終年度1.Text & " " & _
                   "WHERE 元号ID=" & Q元号ID1.Text


        Dim cmd2 As OleDbCommand = Con.CreateCommand
        cmd2.CommandText = sqlstr

        cmd2.ExecuteNonQuery()

        Dim i1 As Long
        ' The new ID is the previous newest plus one, so 248 gives 249. The end date 9999/12/31
        ' and the year count 9999 mark the new era as open. The two ? placeholders are bound in
        ' the order the parameters are added.
        i1 = Q元号ID1.Text + 1
		sqlstr = "INSERT INTO " & stTargetTBL & " (元号ID, 元号, 略号, 西暦開始日, 西暦終了日, 西暦開始年, 最終年度) " & _
					"VALUES(" & i1 & ", " & _
					"?, " & _
                    "?, " & _
                    "'" & Q改元日2.Text & "', " & _
					"'9999/12/31', " & _
					Q西暦開始年2.Text & ", " & _
					Q最終年度2.Text & ")"

        Dim cmd4 As OleDbCommand = Con.CreateCommand
        cmd4.CommandText = sqlstr
        cmd4.Parameters.AddWithValue("@元号", Q元号2.Text)
        cmd4.Parameters.AddWithValue("@略号", StrConv(Q略号.Text, VbStrConv.Narrow).ToUpper)

        cmd4.ExecuteNonQuery()

        Con.Close()
        Con.Dispose()

        ' The inputs stay disabled until a file is chosen again.
        Q元号2.Text = ""
        Q改元日2.Text = ""
        Q元号2.Enabled = False
        Q改元日2.Enabled = False

		Q略号.Text = ""
		Q略号.Enabled = False

        Me.QCXL.Focus()
        Me.QOK.Enabled = False

		MessageBox.Show(Me, "「" & stKGN & "」を追加しました。", "追加終了", MessageBoxButtons.OK, MessageBoxIcon.Information)

		' Reloads the newest-era fields and the grid from the updated table.
		Call pvfncIsDbCorrect(TargetDB.Text)

ExitIdentErr:
		Exit Sub

IdentErr:
		MessageBox.Show(Me, Err.Number & " " & Err.Description, 0, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		Con.Dispose()
		Resume ExitIdentErr

	End Sub

#Region "pvsbGetInstallerInfo"
    Private Sub xxpvsbGetInstallerInfo(ByRef stPath As String, ByRef stDB As String, ByRef stTBL As String, ByRef stGengo As String, ByRef sKaigen As String)

		' Reads key=value lines from JKE3011.inf in the executable's folder and ignores unknown
		' keys. Error 53 keeps the defaults, and error 62 continues with the next statement.
		On Error GoTo INFFileErrorHandler
        stPath = ""
        stDB = ""
        ' Default table name, used unless the file has a targetTable line.
        stTBL = "MTB021_元号"
        Dim kn As Short
        kn = FreeFile()
        Dim fname As String
        fname = My.Application.Info.DirectoryPath & "\JKE3011.inf"
        FileOpen(kn, fname, OpenMode.Input)	'Shift-Jis
        Do While Not EOF(kn)
            Dim stLine As String
            stLine = LineInput(kn)
            Dim V() As String
            V = Split(stLine, "=")

            Select Case V(0)
                Case "targetpath"
                    stPath = V(1)
                Case "targetDB"
                    stDB = V(1)
                Case "targetTable"
                    stTBL = V(1)
                Case "genomei"
                    stGengo = V(1)
                Case "kaigenbi"
                    sKaigen = V(1)
            End Select
        Loop

        FileClose(kn)
INFFileError:
		Exit Sub
INFFileErrorHandler:
        Select Case Err.Number
            Case 53
                Resume INFFileError
            Case 62
                Resume Next
            Case Else
                MessageBox.Show(Me, Err.Number & " " & Err.Description, "未対応のエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Resume INFFileError
        End Select
    End Sub
#End Region

    Private Sub DataGridView1_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter

        ' The hidden ID in column 0 decides Delete: it is enabled only for an ID above 260 that is
        ' at least the newest ID, which in practice means the newest row.
        Dim selectedID As Long = Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value
        QSelectedID.Text = selectedID
        Me.QDelete.Enabled = selectedID > 260 And selectedID >= Q元号ID1.Text


    End Sub

    '
    Private Sub QDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QDelete.Click

        Dim Con As New OleDbConnection
        Dim sqlstr As String
        Dim idNo As Long
        '選択された元号の取得
        Dim selectedGengo As String
        ' The era name and start date come from grid row 0, the newest under the descending sort,
        ' while the ID to delete comes from QSelectedID.
        selectedGengo = Me.DataGridView1.Rows(0).Cells(1).Value
        Dim selectedDateStart As Date
        selectedDateStart = Date.Parse(Me.DataGridView1.Rows(0).Cells(3).Value)

        ' Eras starting on or after 2019/5/1 skip this warning; OrElse makes sure the dialog is
        ' shown only for older eras, and it defaults to No.
        If selectedDateStart >= #5/1/2019# OrElse MsgBox("「" + selectedGengo + "」は削除しないことをお薦めします。" + vbCr + "強制的に削除しますか？", _
               vbYesNo + vbCritical + vbDefaultButton2, "削除確認") = MsgBoxResult.Yes Then

            If selectedGengo = "" Then
                selectedGengo = "不明"
            End If

            If MessageBox.Show(Me, "「" & Me.DataGridView1.Rows(0).Cells(1).Value & "」を削除します。" & vbCr & "はいを押すと元に戻せません。" & vbCr & "削除しますか？", _
                                               "削除確認", MessageBoxButtons.YesNo, _
                                               MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If

            Con.ConnectionString = cnstring
            Con.Open()

            '削除
            idNo = QSelectedID.Text

            sqlstr = "DELETE * FROM " & stTargetTBL & " WHERE 元号ID=" & idNo
            Dim cmd2 As OleDbCommand = Con.CreateCommand
            cmd2.CommandText = sqlstr
            cmd2.ExecuteNonQuery()

            ' The previous ID, one less, is reopened with 9999/12/31 and 9999 so that it becomes
            ' the open newest era again; this relies on consecutive IDs.
            idNo = idNo - 1
            '最終元号を更新
            sqlstr = "UPDATE " & stTargetTBL & " SET 西暦終了日='9999/12/31', 最終年度=9999 WHERE 元号ID=" & idNo
            Dim cmd3 As OleDbCommand = Con.CreateCommand
            cmd3.CommandText = sqlstr
            cmd3.ExecuteNonQuery()

            Con.Close()
            Con.Dispose()

            Call pvfncIsDbCorrect(TargetDB.Text)

            MessageBox.Show(Me, "「" + selectedGengo + "」を削除しました。", "削除終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    '
    Private Function pvfncExistGengo() As Boolean
        ' True when any row already has the typed name. An error also returns True, which makes
        ' QOK_Click stop the add.
        On Error GoTo IdentErr
        Dim Con As New OleDbConnection
        pvfncExistGengo = False
        Dim sqlstr As String
        Con.ConnectionString = cnstring
        Con.Open()
        sqlstr = "SELECT * FROM " & stTargetTBL & " WHERE 元号=?"
        Dim cmd1 As OleDbCommand = Con.CreateCommand
        cmd1.CommandText = sqlstr
        cmd1.Parameters.AddWithValue("@元号", Q元号2.Text)

        Dim dr As OleDbDataReader
        dr = cmd1.ExecuteReader
        If dr.Read = True Then
            pvfncExistGengo = True
        Else
            pvfncExistGengo = False
        End If
        dr.Close()
        Con.Close()
        Con.Dispose()
ExitIdentErr:
        Exit Function
IdentErr:
        MessageBox.Show(Me, Err.Number & " " & Err.Description, "未対応のｴﾗｰ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Con.Dispose()
        pvfncExistGengo = True
        Resume ExitIdentErr

    End Function
    '
    Private Function pvfncDateIsCorrect() As Boolean
        ' Pads the parts of the input: the year to four digits, month and day to two. "2019/5/1"
        ' becomes "2019/05/01" and "19/5/1" becomes "0019/05/01". Parts after the third are
        ' ignored.
        Dim subYR1() As String
        pvfncDateIsCorrect = False
        If Q改元日2.Text <> "" Then  '日付入力有り
            Dim strDate As String
            Dim i As Integer
            Dim di As String
            strDate = ""
            subYR1 = Split(Q改元日2.Text, "/")
            For i = LBound(subYR1) To UBound(subYR1)
                If i = 0 Then
                    di = "0000" & subYR1(i)
                    di = di.Substring(Len(di) - 4)
                    strDate = di
                End If

                If i = 1 Or i = 2 Then
                    di = "00" & subYR1(i)
                    di = di.Substring(Len(di) - 2)
                    strDate = strDate & "/" & di
                End If
            Next i
            If IsDate(strDate) Then
                Q改元日2.Text = strDate
                ' A string comparison, which orders dates correctly only when both boxes use the
                ' same zero-padded year/month/day form.
                If Q改元日2.Text > Q改元日1.Text Then
                    Q日付OK.Text = -1
                    ' The previous era ends the day before the change date, so 2019/05/01 gives
                    ' 2019/04/30.
                    Dim aDay As Date = strDate
                    aDay = DateAdd("d", -1, aDay)
                    Q終元日1.Text = aDay

                Else
                    Q日付OK.Text = 0
                    MessageBox.Show(Me, "新元号の改元日は " & Q改元日1.Text & " より後でなければなりません。", _
                                    "改元日注意", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(Me, "入力は日付ではありません。", "改元日ｴﾗｰ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Q日付OK.Text = 0
            End If
        Else
            Q日付OK.Text = 0
        End If

        If Q日付OK.Text = -1 Then
            ' The year count is inclusive: an era starting in 1989 and ending in 2019 gives 2019 -
            ' 1989 + 1 = 31. The value 9999 marks the new era as open-ended.
            Q最終年度1.Text = DateAndTime.Year(Q終元日1.Text) - DateAndTime.Year(Q改元日1.Text) + 1
            Q西暦開始年2.Text = DateAndTime.Year(Q改元日2.Text)
            Q最終年度2.Text = 9999
            pvfncDateIsCorrect = True
        End If

    End Function
    ''
    Private Sub pvsbSetDefault(ByVal iAction As Integer)
		' With iAction 0, the defaults are copied in only while the newest era started before
		' "2019/05/01", a string comparison; otherwise, and for any other iAction, the inputs are
		' cleared. An empty date then fails the check without a message.
		Q元号2.Focus()
		If iAction = 0 Then  'コード指定有時
			If Q改元日1.Text < "2019/05/01" Then

                If sGengomei <> "" Then Q元号2.Text = sGengomei
                If sRyakugou <> "" Then Q略号.Text = sRyakugou
                If sKaigenbi <> "" Then Q改元日2.Text = sKaigenbi
            Else
                Q元号2.Text = ""
                Q略号.Text = ""
                Q改元日2.Text = ""
            End If
        Else
            Q元号2.Text = ""
            Q略号.Text = ""
            Q改元日2.Text = ""
        End If

        If pvfncDateIsCorrect() Then
            pvsbSetOK()
            Q改元日2.Focus()
        End If


    End Sub
    ''
    '
	Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        ' Shown modally and disposed once it closes.
        Dim fm = New Form2
        fm.ShowDialog(Me)
        fm.Dispose()
    End Sub

    '
    Private Sub TargetDB_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TargetDB.DragEnter

        ' Only file drops are accepted, and they are shown as a copy.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub TargetDB_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TargetDB.DragDrop

        Dim errText As String = ""
        ' Only the first dropped file is used; a path that does not exist is ignored.
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop, False)

        If System.IO.File.Exists(files(0).ToString) Then
            TargetDB.Text = files(0).ToString
            Me.QDelete.Enabled = False
            QSelectedID.Text = -9

            If pvfncIsDbCorrect(TargetDB.Text) Then
                Q元号2.Enabled = True
                Q改元日2.Enabled = True
                Q略号.Enabled = True

                Me.Label1.Text = Me.stFileMsg1
                Me.Label1.Refresh()
                pvsbSetDefault(0)
                Exit Sub
            Else
                If QOK.Enabled Then
                    QOK.Enabled = False
                End If

                errText = TargetDB.Text
                TargetDB.Text = ""
                Q元号ID1.Text = 0
                Q元号1.Text = ""
                Q改元日1.Text = ""
                Q終元日1R.Text = ""

                Q元号2.Text = ""
                Q改元日2.Text = ""
                Q元号2.Enabled = False
                Q改元日2.Enabled = False

                Q略号.Text = ""
                Q略号.Enabled = False

                Me.Label1.Text = Me.stFileMsg0
                Me.Label1.Refresh()

                MessageBox.Show(Me, errText + vbCr + vbCr + "指定のファイルには元号データはありません。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DataGridView1.DataSource = Nothing
                QGetDB.Focus()
                Exit Sub
            End If

        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to the no-file state without opening the database.
    ''' </summary>
    Private Sub QCLR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QCLR.Click
        TargetDB.Text = ""
        Q元号ID1.Text = 0
        Q元号1.Text = ""
        Q改元日1.Text = ""
        Q終元日1R.Text = ""

        Q元号2.Text = ""
        Q改元日2.Text = ""
        Q元号2.Enabled = False
        Q改元日2.Enabled = False

        Q略号.Text = ""
        Q略号.Enabled = False

        Me.Label1.Text = Me.stFileMsg0
        Me.Label1.Refresh()

        DataGridView1.DataSource = Nothing
        Me.QDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Upper-cases the abbreviation when focus leaves the box; unlike the Enter path, it does no
    ''' half-width conversion.
    ''' </summary>
    Private Sub Q略号_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Q略号.Validating
        Q略号.Text = Q略号.Text.ToUpper

    End Sub

End Class
