' The configuration, the journal and the clock, written to the panel stand-in.
Public Module PanelTests

    ' Device 2, of a newer type, with values of its own in every section.
    Private Const Device2 As String =
        "UPDATE Приборы SET Пароль = '4321', ВходящийЗвонок = 1, ПовторДозвона = 4, USSD = '*100#', ДоступВыборТермЗона1 = 1, ТемперМинЗона1 = -5, ТемперМаксЗона1 = 35, Реле1 = 2, ТипРеле1 = 1, ТипРеле2 = 11 WHERE КодПрибора = 2;" &
        "UPDATE ТелефоныДозвона SET Телефон = '+7 (900) 123-45-67', Группа1 = 'S', Группа8 = 'S', ПродолжатьДозвон = 1, НомерЗоны = '3' WHERE КодПрибора = 2 AND ПорядковыйНомер = 2;" &
        "UPDATE Зоны SET SMS = 'Кухня', Т_Круглосуточно = 1, КодРаздела = (SELECT КодРаздела FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 1) WHERE КодПрибора = 2 AND ПорядковыйНомер = 1;" &
        "UPDATE Разделы SET PART = 1 WHERE КодПрибора = 2 AND ПорядковыйНомер = 1;" &
        "INSERT INTO Ключи (НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ТипКлюча, ИД_КЛЮЧА, КодЗоны) SELECT 1, 1, 'Иванов', 0, '0123456789AB', КодЗоны FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1;"

    Public Sub TestWriteConfigurationToThePanel()
        ' Device2's updates are applied after the seed rows, so device 2 differs from the defaults
        ' in every section the file carries.
        FreshDb(TwoDevices & Device2)
        ' The stub is started before the window opens, and the Finally block stops it even when a
        ' check fails.
        Panel("start")
        Try
            Dim main = StartMain()
            ' Row 1 makes device 2 current, so the configuration written is device 2's.
            SelectRow(main.tableAllDevices, 1)
            Answer(DialogResult.OK)
            Click(main.ЗаписьКонфигурацииToolStripMenuItem)
            Check(Messages.Count = 1 AndAlso Messages(0).Contains("успешно записана"), "the panel answered")
            ' A LOAD.TXT that is gone is taken as the panel having read it.
            Check(Not File.Exists(PanelDrive & "CFG/LOAD.TXT"), "the panel took LOAD.TXT")
            Dim conf = PanelFile("CFG/SAVE.TXT")
            ' The phone "+7 (900) 123-45-67" is expected with its digits only, 79001234567, and
            ' device 2's first phone "+7 900 002" as 7900002.
            For Each line In {"* SUBTYPE=8", "PRIBOR=22", "PAROL=4321", "UPRAV=1", "POVTOR=4", "USSD=*100#", "T0=7900002,1-,2-,3-,4-,5-,6-,7-,8-,0",
                              "T1=79001234567,1S,2-,3-,4-,5-,6-,7-,8S,1", "T2=*", "U1=-5,35", "U2=", "Z1=3", "Z0=", "TYPES=6,2,4,4,4,4,4,4",
                              "MODE=0x0,0x0,0x0,0x0,0x0,0x0,0x1,0x0,0x0", "PART=0x1,0x0,0x0,0x0", "RELAY1=1,0x2", "RELAY2=0,0x0", "RELAY3=10,0x0", "TM0=0x0123456789AB010", "ZN1=Кухня"}
                ' A newline is appended to each expected line, so an empty setting such as "U2="
                ' cannot be matched by the start of a longer line such as "U2=5".
                Check(conf.Contains(line & Environment.NewLine), "LOAD.TXT holds " & line & ":" & vbLf & conf)
            Next
            Check(PanelFile("LOG.TXT").Contains("Выполнено конфигурирование прибора"), "the panel's journal tells of it")
        Finally
            Panel("stop")
        End Try
    End Sub

    Public Sub TestNoPanelAttached()
        FreshDb(TwoDevices)
        Panel("stop")
        File.Delete(Path.Combine(TestsDir, "LOAD.TXT"))
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        ' Two answers in click order: No for the configuration box, then OK for the clock box.
        Answer(DialogResult.No)
        Click(main.ЗаписьПараметровToolStripMenuItem)
        Answer(DialogResult.OK)
        Click(main.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem)
        Equal(2, Messages.Count, "messages")
        Check(Messages(0).Contains("Не обнаружено подключение прибора"), "configuration: " & Messages(0))
        Check(Messages(1).Contains("Прибор не подключён"), "clock: " & Messages(1))
        Check(Not File.Exists(Path.Combine(TestsDir, "LOAD.TXT")) And Not Directory.Exists(PanelDrive), "nothing written")
    End Sub

    Public Sub TestJournalShowsThePanelLinesAndRefreshes()
        FreshDb(TwoDevices)
        Panel("start")
        Try
            File.Delete(PanelDrive & "LOG.TXT")
            Dim main = StartMain()
            SelectRow(main.tableAllDevices, 1)
            ' These locals are captured by the lambda and set only when the timer runs it on the
            ' journal window.
            Dim first As String = "", firstLines, refreshedLines As Integer
            ' The lambda runs inside the journal window's own loop. It reads the text, refreshes
            ' in place, reads again, and returns Cancel to close the window.
            Answer(Function(f)
                       Dim j = DirectCast(f, jrnEvents)
                       first = j.RichTextBox1.Text
                       firstLines = j.RichTextBox1.Lines.Length
                       j.refreshJrnEvnt.PerformClick()
                       refreshedLines = j.RichTextBox1.Lines.Length
                       Return DialogResult.Cancel
                   End Function)
            Click(main.ЖурналСобытийToolStripMenuItem)
            Check(first.Contains("Прибор включен") And first.Contains("Запрошен журнал событий"), "the journal shows the panel's lines: " & first)
            Check(firstLines >= 2, "one line a record")
            ' One refresh must add exactly one line, so the count goes from firstLines to
            ' firstLines + 1.
            Equal(firstLines + 1, refreshedLines, "refresh shows a new line")
        Finally
            Panel("stop")
        End Try
    End Sub

    Public Sub TestClockSetOnThePanel()
        FreshDb(TwoDevices)
        Panel("start")
        Try
            Dim main = StartMain()
            SelectRow(main.tableAllDevices, 1)
            Answer(DialogResult.OK)
            Click(main.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1)
            Check(Messages.Count = 1 AndAlso Messages(0).StartsWith("Часы прибора установлены: "), "reported: " & Messages(0))
            ' The time is cut from the message after its fixed prefix and must appear the same in
            ' the panel's clock line.
            Dim sent = Messages(0).Substring("Часы прибора установлены: ".Length)
            Check(PanelFile("LOG.TXT").Contains("Установлены часы прибора: " & sent), "the panel's clock line shows the time sent")
        Finally
            Panel("stop")
        End Try
    End Sub
End Module
