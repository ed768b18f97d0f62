' Opening the era table, adding and deleting eras, and clearing the form, as Form1 does them.
Public Class EraTableTests

    <Fact>
    Public Sub OpeningTheSampleShowsTheNewestEraAndFillsTheNewAbbreviationColumn()
        Dim db = SampleDatabase()
        Using form = OpenForm()
            Drop(form, db)
            ' Dropping the sample fills the top boxes from the newest era, 令和, whose end date is
            ' shown as "  -" while it is open-ended.
            Assert.Equal({"令和", "2019/05/01", "  -"}, {form.Q元号1.Text, form.Q改元日1.Text, form.Q終元日1R.Text})
            Assert.Equal({"令和", "平成", "昭和", "大正", "明治", "慶応"}, GridColumn(form, "元号"))
            ' 慶応 is listed as "-" even though the table keeps 慶 (checked below), so the grid's
            ' abbreviation is computed for display and not written back.
            Assert.Equal({"令", "H", "S", "T", "M", "-"}, GridColumn(form, "略号"))
            Assert.Equal({"-", "2019/04/30"}, GridColumn(form, "終元日").Take(2))
            ' The open-ended era shows "-" for its years; 平成 shows 31, counting its first year,
            ' 1989, through its last, 2019, inclusive.
            Assert.Equal({"-", "31"}, GridColumn(form, "年数").Take(2))
            Assert.Equal("慶", Scalar(db, "SELECT 略号 FROM MTB021_元号 WHERE 元号='慶応'"))
            Assert.True(form.Q元号2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AddingAnEraClosesThePreviousOneAndInsertsTheNewOneOpenEnded()
        Dim db = SampleDatabase()
        Using form = OpenForm()
            Drop(form, db)
            form.Q元号2.Text = "新元"
            PressEnter(form, form.Q元号2)
            ' A full-width lower-case letter is accepted here and is stored as half-width
            ' upper-case N, as the row check below shows.
            form.Q略号.Text = "ｎ"
            PressEnter(form, form.Q略号)
            form.Q改元日2.Text = "2030/1/5"
            PressEnter(form, form.Q改元日2)
            ' Enter rewrites the date as yyyy/MM/dd with zero-padded month and day.
            Assert.Equal("2030/01/05", form.Q改元日2.Text)
            Assert.True(form.QOK.Enabled)
            ' Yes answers 元号追加確認; the closing 追加終了 box gets OK because the list has run out.
            Using answers As New Answers(DialogResult.Yes)
                form.QOK.PerformClick()
                Assert.Equal({"元号追加確認", "追加終了"}, answers.Captions)
            End Using
            ' Era 264 now ends the day before the new start, 2030/01/05 − 1 day = 2030/01/04, and
            ' its last year becomes 12, since 2030 − 2019 + 1 = 12.
            Assert.Equal("2030/01/04 12", Scalar(db, "SELECT 西暦終了日 || ' ' || 最終年度 FROM MTB021_元号 WHERE 元号ID=264"))
            ' The new era takes the next ID, 265, and is open-ended with 9999/12/31 and 9999.
            Assert.Equal("新元 N 2030/01/05 9999/12/31 2030 9999", Scalar(db, "SELECT 元号 || ' ' || 略号 || ' ' || 西暦開始日 || ' ' || 西暦終了日 || ' ' || 西暦開始年 || ' ' || 最終年度 FROM MTB021_元号 WHERE 元号ID=265"))
            Assert.Equal({"新元", "令和"}, GridColumn(form, "元号").Take(2))
            Assert.Equal("新元", form.Q元号1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingTheNewestEraMakesTheOneBeforeOpenEnded()
        Dim db = SampleDatabase()
        Using form = OpenForm()
            Drop(form, db)
            ' Entering row 0, the newest era, is what enables deletion.
            CallPrivate(form, "DataGridView1_RowEnter", form.DataGridView1, New DataGridViewCellEventArgs(1, 0))
            Assert.True(form.QDelete.Enabled)
            Using answers As New Answers(DialogResult.Yes)
                form.QDelete.PerformClick()
                Assert.Equal({"削除確認", "削除終了"}, answers.Captions)
            End Using
            Assert.Equal(0L, Scalar(db, "SELECT COUNT(*) FROM MTB021_元号 WHERE 元号ID=264"))
            ' With 264 gone, era 263 takes over the open-ended end date and year.
            Assert.Equal("9999/12/31 9999", Scalar(db, "SELECT 西暦終了日 || ' ' || 最終年度 FROM MTB021_元号 WHERE 元号ID=263"))
            Assert.Equal("平成", form.Q元号1.Text)
            Assert.Equal("平成", GridColumn(form, "元号")(0))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingAnEraStartedBeforeTheCutoffAsksTwiceAndOnlyRowsAboveID260()
        ' Era 264 is removed first, so 平成, era 263, is the newest.
        Dim db = SampleDatabase("DELETE FROM MTB021_元号 WHERE 元号ID=264;")
        Using form = OpenForm()
            Drop(form, db)
            ' The second row is an older era, so QDelete stays disabled.
            CallPrivate(form, "DataGridView1_RowEnter", form.DataGridView1, New DataGridViewCellEventArgs(1, 1))
            Assert.False(form.QDelete.Enabled)
            CallPrivate(form, "DataGridView1_RowEnter", form.DataGridView1, New DataGridViewCellEventArgs(1, 0))
            ' No to the first confirmation stops the deletion with nothing removed.
            Using answers As New Answers(DialogResult.No)
                form.QDelete.PerformClick()
                Assert.Equal({"削除確認"}, answers.Captions)
            End Using
            Assert.Equal(1L, Scalar(db, "SELECT COUNT(*) FROM MTB021_元号 WHERE 元号ID=263"))
            ' This era asks for a second confirmation, unlike 令和 above, and both must be Yes.
            Using answers As New Answers(DialogResult.Yes, DialogResult.Yes)
                form.QDelete.PerformClick()
                Assert.Equal({"削除確認", "削除確認", "削除終了"}, answers.Captions)
            End Using
            Assert.Equal(0L, Scalar(db, "SELECT COUNT(*) FROM MTB021_元号 WHERE 元号ID=263"))
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFormAndTheList()
        Using form = OpenForm()
            Drop(form, SampleDatabase())
            form.QCLR.PerformClick()
            Assert.Equal({"", "", ""}, {form.TargetDB.Text, form.Q元号1.Text, form.Q改元日1.Text})
            Assert.Equal(0, form.DataGridView1.Rows.Count)
            Assert.False(form.Q元号2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AFileWithoutTheEraTableIsRefusedAndTheFormCleared()
        ' SampleDatabase is called here only to get a fresh empty folder.
        Dim other = IO.Path.Combine(IO.Path.GetDirectoryName(SampleDatabase()), "other.mdb")
        ' Scalar's own SQLite connection creates the file, so other.mdb holds only an unrelated
        ' table.
        Scalar(other, "CREATE TABLE other (x)")
        Using form = OpenForm()
            Drop(form, SampleDatabase())
            ' With no answers given, every box, including 指定エラー, is closed with OK.
            Using answers As New Answers()
                Drop(form, other)
                Assert.Equal("指定エラー", answers.Captions.Last())
            End Using
            Assert.Equal({"", ""}, {form.TargetDB.Text, form.Q元号1.Text})
            Assert.Equal(0, form.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ANewEraMustStartAfterTheNewestAndHaveANewName()
        Dim db = SampleDatabase()
        Using form = OpenForm()
            Drop(form, db)
            ' 平成 already exists, and 2019/5/1 is the same day that 令和 starts.
            form.Q元号2.Text = "平成"
            form.Q略号.Text = "H"
            form.Q改元日2.Text = "2019/5/1"
            Using answers As New Answers()
                PressEnter(form, form.Q改元日2)
                Assert.Equal({"改元日注意"}, answers.Captions)
            End Using
            ' A start date not later than the newest era's start keeps QOK disabled.
            Assert.False(form.QOK.Enabled)
            form.Q改元日2.Text = "2030/1/5"
            PressEnter(form, form.Q改元日2)
            Using answers As New Answers()
                ' Once the date is valid, the duplicate name is refused only when OK is clicked.
                form.QOK.PerformClick()
                Assert.Equal({"同じ元号は使えません"}, answers.Captions)
            End Using
            ' Still 6 rows: nothing was inserted.
            Assert.Equal(6L, Scalar(db, "SELECT COUNT(*) FROM MTB021_元号"))
        End Using
    End Sub

End Class
