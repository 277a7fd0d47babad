' The configuration read from the panel, or from a file, into the selected device.
Public Module ReadConfigTests

    ''' <summary>
    ''' The four results are joined into one string: device fields, phone 2, every zone of device 2
    ''' in ПорядковыйНомер order, and all key IDs. This string is compared before and after the
    ''' read.
    ''' </summary>
    Private Function Device2() As String
        Return CStr(Db("SELECT НомерПрибора || '|' || Пароль || '|' || ПовторДозвона || '|' || ТемперМинЗона1 || '|' || Реле1 FROM Приборы WHERE КодПрибора = 2") & "|" &
                    Db("SELECT Телефон || '|' || Группа1 || '|' || ПродолжатьДозвон || '|' || НомерЗоны FROM ТелефоныДозвона WHERE КодПрибора = 2 AND ПорядковыйНомер = 2") & "|" &
                    Db("SELECT group_concat(ТипЗоны || ':' || SMS || ':' || Т_Круглосуточно, ',') FROM (SELECT * FROM Зоны WHERE КодПрибора = 2 ORDER BY ПорядковыйНомер)") & "|" &
                    Db("SELECT group_concat(ИД_КЛЮЧА) FROM Ключи"))
    End Function

    Public Sub TestReadBackFromThePanel()
        FreshDb(TwoDevices &
            "UPDATE Приборы SET Пароль = '4321', ПовторДозвона = 4, ДоступВыборТермЗона1 = 1, ТемперМинЗона1 = -5, Реле1 = 2 WHERE КодПрибора = 2;" &
            "UPDATE ТелефоныДозвона SET Телефон = '79001234567', Группа1 = 'S', ПродолжатьДозвон = 1, НомерЗоны = '3' WHERE КодПрибора = 2 AND ПорядковыйНомер = 2;" &
            "UPDATE Зоны SET SMS = 'Кухня', Т_Круглосуточно = 1 WHERE КодПрибора = 2 AND ПорядковыйНомер = 1;" &
            "INSERT INTO Ключи (НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ТипКлюча, ИД_КЛЮЧА, КодЗоны) SELECT 1, 1, 'Иванов', 0, '0123456789AB', КодЗоны FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1;")
        Panel("start")
        Try
            Dim main = StartMain()
            SelectRow(main.tableAllDevices, 1)
            Answer(DialogResult.OK)
            ' Device 2's configuration is written to the panel first, so the panel holds the
            ' values that the read must bring back.
            Click(main.ЗаписьКонфигурацииToolStripMenuItem)
            Dim written = Device2()
            ' Every value that was written is then overwritten in the database. Zones after the
            ' first get type 3, and the keys are deleted, so nothing can match unless the read
            ' restores it.
            Db("UPDATE Приборы SET НомерПрибора = '99', Пароль = '', ПовторДозвона = 1, ТемперМинЗона1 = 0, Реле1 = 0 WHERE КодПрибора = 2;" &
               "UPDATE ТелефоныДозвона SET Телефон = '-', Группа1 = '-', ПродолжатьДозвон = 0, НомерЗоны = '0' WHERE КодПрибора = 2;" &
               "UPDATE Зоны SET SMS = '', Т_Круглосуточно = 0, ТипЗоны = 3 WHERE КодПрибора = 2 AND ПорядковыйНомер > 1;" &
               "DELETE FROM Ключи;")
            Answer(DialogResult.OK)
            Click(main.ЧтениеToolStripMenuItem)
            Equal(written, Device2(), "the values written come back into the database")
            Equal("22", main.tableAllDevices(3, 1).Value, "and into the device grid")
            Equal("79001234567", main.tableTel_GrpEvents(2, 1).Value, "and into the phones grid")
            Equal("Пожарная", main.tableZones(2, 1).Value, "and into the zones grid")
        Finally
            Panel("stop")
        End Try
    End Sub

    Public Sub TestFileOfAnotherVersionRefused()
        FreshDb(TwoDevices)
        Panel("stop")
        ' The file is written in code page 1251, with SVER=3 in the GSM section.
        Dim conf As String = Path.Combine(TestsDir, "bin", "other.txt")
        File.WriteAllText(conf, "**** Конфигурация GSM модуля ****" & vbLf & "* SVER=3" & vbLf & "PRIBOR=55" & vbLf &
                          "**** Конфигурация приемно-контрольного прибора ****" & vbLf & "* SVER=2" & vbLf, Text.Encoding.GetEncoding(1251))
        Dim main = StartMain()
        Dim before = Db("SELECT group_concat(НомерПрибора) FROM Приборы")
        ' The file typed into the dialog and opened, as the user does.
        Answer(Function(f)
                   ' The open dialog's private fields are reached by reflection, to type the path
                   ' and press its open button.
                   Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main.OpenFileDialog1)
                   DirectCast(field("fileNameComboBox"), ComboBox).Text = conf
                   DirectCast(field("openSaveButton"), Button).PerformClick()
                   Return DialogResult.None
               End Function)
        ' The second answer is for the refusal box, which comes after the file dialog closes.
        Answer(DialogResult.OK)
        Click(main.ЧтениеПараметровToolStripMenuItem)
        ' The messages are joined for the failure text, so a wrong count shows every box.
        Check(Messages.Count = 1 AndAlso Messages(0).Contains("Несовпадение версии программы секции GSM"), "refused: " & String.Join("/", Messages))
        Equal(before, Db("SELECT group_concat(НомерПрибора) FROM Приборы"), "nothing changed")
    End Sub
End Module
