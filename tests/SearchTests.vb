' Finding the database at the start, and the new-era boxes prefilled from the start date and era
' name.
Public Class SearchTests

    <Fact>
    Public Sub SearchFileReturnsTheLastMatchInTheFolderTreeOrNothing()
        Dim db = SampleDatabase()
        Dim folder = IO.Path.GetDirectoryName(db)
        ' The tree holds gengo.mdb both at the top and in a\b, plus an empty folder c.
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "a", "b"))
        IO.File.Copy(db, IO.Path.Combine(folder, "a", "b", "gengo.mdb"))
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "c"))
        Using form = OpenForm()
            ' The deeper copy is expected, and the path is built with backslashes even off
            ' Windows.
            Assert.Equal(folder & "\a\b\gengo.mdb", CallPrivate(form, "SearchFile", folder, "gengo.mdb"))
            Assert.Equal("", CallPrivate(form, "SearchFile", folder, "missing.mdb"))
        End Using
    End Sub

    <Fact>
    Public Sub StartDateAndEraNamePrefillOnlyWhileTheNewestEraStartsBeforeTheCutoff()
        ' In this database 平成 is the newest era; in the plain sample it is 令和.
        Dim heiseiNewest = SampleDatabase("DELETE FROM MTB021_元号 WHERE 元号ID=264;")
        For Each db In {heiseiNewest, SampleDatabase()}
            Using form = OpenForm()
                SetPrivate(form, "sGengomei", "令和")
                SetPrivate(form, "sKaigenbi", "2019/5/1")
                SetPrivate(form, "sRyakugou", "R")
                Drop(form, db)
                Dim prefilled = db Is heiseiNewest
                ' The boxes are prefilled, with the date rewritten as 2019/05/01, only for the
                ' 平成-newest database.
                Assert.Equal(If(prefilled, {"令和", "R", "2019/05/01"}, {"", "", ""}), {form.Q元号2.Text, form.Q略号.Text, form.Q改元日2.Text})
                Assert.Equal(prefilled, form.QOK.Enabled)
            End Using
        Next
    End Sub

End Class
