' Settings, the database backup, exit and About.
Public Module ProgramTests

    Public Sub TestSettingsHideAndShowZoneColumn()
        ' Zone 1 of device 1 is given a delay flag and an SMS, so the parameters column has text
        ' to show.
        FreshDb(TwoDevices & "UPDATE Зоны SET ТипЗоны = 1, Т_ЗадержкаВходВыход = 1, SMS = 'Вход' WHERE КодПрибора = 1 AND ПорядковыйНомер = 1;")
        Dim main = StartMain()
        Answer(Function(f)
                   DirectCast(f, setting).chbIsColmnParmtrs.Checked = True
                   DirectCast(f, setting).btnOkSetting.PerformClick()
                   Return DialogResult.None
               End Function)
        ' menuImagePro and ВидПрограммыToolStripMenuItem both open the setting window, as the
        ' casts in the lambdas expect.
        Click(main.menuImagePro)
        Check(main.tableZones.Columns(4).Visible, "parameters column shown")
        Equal("Задержка; SMS: Вход; ", main.tableZones(4, 0).Value, "the access point's parameters")
        Answer(Function(f)
                   DirectCast(f, setting).chbIsColmnParmtrs.Checked = False
                   ' The window is closed without OK after the box is cleared, so the column must
                   ' stay visible.
                   f.Close()
                   Return DialogResult.None
               End Function)
        Click(main.ВидПрограммыToolStripMenuItem)
        Check(main.tableZones.Columns(4).Visible, "closed by its close box after an OK: nothing changes")
        Answer(Function(f)
                   DirectCast(f, setting).chbIsColmnParmtrs.Checked = False
                   DirectCast(f, setting).btnOkSetting.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.ВидПрограммыToolStripMenuItem)
        Check(Not main.tableZones.Columns(4).Visible, "parameters column hidden again")
    End Sub

    Public Sub TestTablesFitTheWidth()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        Answer(Function(f)
                   DirectCast(f, setting).cbAllTablesAlwaysVisibleHz.Checked = True
                   DirectCast(f, setting).btnOkSetting.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.menuImagePro)
        For Each table In {main.tableTel_GrpEvents, main.tableDivisions, main.tableZones}
            ' The visible column widths must sum to more than three quarters of the client width
            ' and no more than the full width. With a client width of 800, that means 601 to 800.
            Dim width = table.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Sum(Function(c) c.Width)
            Check(width <= table.ClientSize.Width And width > table.ClientSize.Width * 3 \ 4, table.Name & " fits the width: " & width & " of " & table.ClientSize.Width)
        Next
    End Sub

    Public Sub TestDatabaseBackup()
        FreshDb(TwoDevices)
        ' Earlier backups are removed, so exactly one file matching the pattern can appear.
        For Each old In Directory.GetFiles(Path.GetDirectoryName(DbPath), "ZalrariaDom_*.vdb")
            File.Delete(old)
        Next
        Dim main = StartMain()
        Answer(DialogResult.OK)
        Click(main.КопияБДToolStripMenuItem)
        Dim copies = Directory.GetFiles(Path.GetDirectoryName(DbPath), "ZalrariaDom_*.vdb")
        Equal(1, copies.Length, "one copy made")
        Check(Messages(0).Contains(Path.GetFileName(copies(0))), "the message says where: " & Messages(0))
        ' The copy is opened directly to check its content, not only its name.
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & copies(0))
            conn.Open()
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = "SELECT group_concat(НомерПрибора) FROM Приборы"
            Equal("11,22", cmd.ExecuteScalar(), "the copy holds the devices")
        End Using
    End Sub

    Public Sub TestCloseCompactsOnlyAnOverLimitDatabase()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        ' The size is taken before closing, so an unchanged length shows that no compaction ran.
        Dim small As Long = New FileInfo(DbPath).Length
        main.Close()
        Application.DoEvents()
        Equal(small, New FileInfo(DbPath).Length, "under the limit: left as is")
        Db("CREATE TABLE Мусор (x BLOB); INSERT INTO Мусор VALUES (randomblob(1500000)); DROP TABLE Мусор;")
        Check(New FileInfo(DbPath).Length > 1000000, "over the limit")
        main = StartMain()
        main.Close()
        Application.DoEvents()
        ' After the second close the file must be under 1,000,000 bytes, with both devices and all
        ' 20 phones (10 each) still present.
        Check(New FileInfo(DbPath).Length < 1000000, "compacted")
        Equal("11,22", Db("SELECT group_concat(НомерПрибора) FROM Приборы"), "devices intact")
        Equal(20, Db("SELECT count(*) FROM ТелефоныДозвона"), "phones intact")
    End Sub

    Public Sub TestAboutNamesTheVersion()
        ' No rows are seeded; About needs none.
        FreshDb()
        Dim main = StartMain()
        Answer(DialogResult.OK)
        Click(main.ОПрограммеToolStripMenuItem)
        Answer(DialogResult.OK)
        ' Both items must open a message box, so the count is 2.
        Click(main.ToolStripButton6)
        Equal(2, Messages.Count, "both show the message")
        ' My.Application.Info describes the program that runs: here, the tests.
        Check(Messages(0).Contains("Версия " & Reflection.Assembly.GetEntryAssembly().GetName().Version.ToString()), "names the version: " & Messages(0))
    End Sub
End Module
