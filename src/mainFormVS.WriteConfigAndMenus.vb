Partial Public Class mainFormVS

#Region "Вызов средств конфигурирования прибора ver5"
    '============================================================================
    ' Процедура: WriteConfigDToFile 
    '  Назначение: Формирование конфиг. файла из данных считанных из БД (записи и сохранение в файл)
    ' Входные параметры: массив кодов зон и код прибора
    ' Выходные параметры: ф-ция возвращает состояние выполнения ф-ции:
    ' код=111-при выходе из процедуры по нажатию кнопки отмена, 0 - в иных случаях
    '============================================================================
    Private Function WriteConfigDToFile(ByVal ArrCodeZone() As UInt32, ByVal codeDevice As UInt32) As Integer
        ' Builds the panel configuration text from configDataDevice, which the caller must fill
        ' first. Sections are written in a fixed order: GSM, thermo and Z zones (new panels only),
        ' PK, keys, zone names.
        Dim namePathToFileConfD As String = "" ' путь к файлу конфигурации
        Dim answerUser As Integer
        Dim sw As StreamWriter
        Dim i As Integer
        Dim j As Integer
        Dim pathDevice As String
        namePathToFileConfD = ""
        '---------присваиваем путь по умолчанию
        'если прибор подключен (на всякий случай проверка без доп. необходимости)
        pathDevice = getPathToDeviceVSPKGSM()
        If (pathDevice <> "") Then
            SaveFileDialog1.InitialDirectory = pathDevice & "CFG" 'прибор подключен 
        Else
            'прибор не обнаружен
            'инструкция по сохранению файла на диск
            answerUser = MsgBox(" Не обнаружено подключение прибора MIRAVIO – ДОМ  GSM ! Продолжить?",
                    MsgBoxStyle.YesNo, "")
            If (answerUser = MsgBoxResult.No) Then
                ' 111 means the user cancelled. The caller treats any value other than 0 as
                ' nothing written.
                Return 111
            End If
            SaveFileDialog1.InitialDirectory = pathToHelpS 'прибор не подключен
        End If
        'all for all:
        SaveFileDialog1.FileName = "\LOAD.TXT"
        SaveFileDialog1.Filter = _
             "txt-файлы (*.txt)|*.txt|" & "Все файлы (*.*)|*.*"
        ' Index 2 selects "all files" as the initial filter.
        SaveFileDialog1.FilterIndex = 2
        'для нового прибора (>3 < 7)
        namePathToFileConfD = SaveFileDialog1.InitialDirectory & SaveFileDialog1.FileName ' путь к файлу
        ' Panel types 4 to 6 need a CFG folder on the panel. LOAD.TXT is created there, and an
        ' existing file on the panel is emptied, before any writing; without the panel the file is
        ' kept until the user has chosen to save.
        If (numOrderTypeDevice > 3) And (numOrderTypeDevice < 7) Then
            'Проверяем на наличие директории
            If (Directory.Exists(SaveFileDialog1.InitialDirectory)) = False Then
                MsgBox(" Внимание! Сбой, у прибора отсутствует в корневой директории каталог 'CFG\' !")
                Return 111
            End If
            If File.Exists(namePathToFileConfD) = False Then
                File.Create(namePathToFileConfD).Dispose()
            ElseIf pathDevice <> "" Then 'сохраняем текущее название на диске и перезаписываем файл
                File.Create(namePathToFileConfD).Dispose()
            End If
        Else
            ' For other types an existing file is left as is here; the writer below overwrites it.
            If File.Exists(namePathToFileConfD) = False Then
                File.Create(namePathToFileConfD).Dispose()
            End If
        End If

        'если не помню какой режим Help-подключен-не подключен прибор 
        'устанавливаем путь к файлу прибора 
        If (numOrderTypeDevice > 3) And (numOrderTypeDevice < 7) Then
            ' For types 4 to 6 with a panel found, the file goes straight to CFG\LOAD.TXT without
            ' asking. The dialog is shown only when no panel was found.
            SaveFileDialog1.FileName = SaveFileDialog1.InitialDirectory & SaveFileDialog1.FileName
            If (pathDevice = "") Then
                If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                    Return 111
                End If
            End If
        Else
            ' Other panel types always let the user choose where to save.
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                Return 111
            End If
        End If
        'open file for write, if not exist create 
        sw = New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding(1251))
        '-----запись секции GSM прибора
        sw.WriteLine("**** Конфигурация GSM модуля ****")
        sw.WriteLine("* TYPE=" & configDataDevice.sectionGSM.headGSM.type)
        sw.WriteLine("* SUBTYPE=" & configDataDevice.sectionGSM.headGSM.subType)
        sw.WriteLine("* SVER=" & configDataDevice.sectionGSM.headGSM.sver)
        sw.WriteLine("* SREV=" & configDataDevice.sectionGSM.headGSM.srev)
        sw.WriteLine("* HVER=" & configDataDevice.sectionGSM.headGSM.hver)
        sw.WriteLine("* HREV=" & configDataDevice.sectionGSM.headGSM.hrev)
        sw.WriteLine("* MOD_ID=" & configDataDevice.sectionGSM.headGSM.mod_id)
        sw.WriteLine("PROG_ID=" & configDataDevice.sectionGSM.PROG_ID)
        sw.Write("PRIBOR=")
        ' PRIBOR is padded to two digits, so 7 is written as "07" and 12 as "12".
        If (configDataDevice.sectionGSM.PRIBOR < 10) Then
            sw.WriteLine("0" & configDataDevice.sectionGSM.PRIBOR)
        Else
            sw.WriteLine(configDataDevice.sectionGSM.PRIBOR)
        End If
        sw.WriteLine("PAROL=" & configDataDevice.sectionGSM.PAROL)
        sw.WriteLine("UPRAV=" & configDataDevice.sectionGSM.UPRAV)
        sw.WriteLine("POVTOR=" & configDataDevice.sectionGSM.POVTOR)
        sw.WriteLine("USSD=" & configDataDevice.sectionGSM.USSD)

        For i = 0 To 9
            sw.Write("T" + i.ToString + "=")
            ' An entry whose first field is "*" is written as "T<n>=*". Otherwise field 0 is
            ' written, then fields 1-8 each prefixed with their index digit, then field 9 bare:
            ' T3=<f0>,1<f1>,...,8<f8>,<f9>.
            If configDataDevice.sectionGSM.TEL(i, 0) <> "*" Then
                sw.Write(configDataDevice.sectionGSM.TEL(i, 0) + ",")
                For j = 1 To 8
                    sw.Write(j.ToString + configDataDevice.sectionGSM.TEL(i, j) + ",")
                Next
                sw.Write(configDataDevice.sectionGSM.TEL(i, 9))
            Else
                sw.Write("*")
            End If
            sw.WriteLine()
        Next
        sw.WriteLine("PULT_POVTOR=" & configDataDevice.sectionGSM.PULT_POVTOR)
        '--------конец записи секции GSM

        '---------запись секции ПК
        'проверка на новый прибор (код подтипа > 100)
        If (configDataDevice.sectionPK.headPK.SUBTYPE > 100) Then
            Dim tOn() As Boolean
            ' The returned array must hold at least four flags, one per thermo zone.
            tOn = ReadEnabledThermoSensor(codeDevice) 'считываем включенные зоны
            '-----Пишем секцию термодатчиков Un----
            ' Первая зона термодатчика  
            If (tOn(0)) Then
                sw.Write("U1=" & configDataDevice.sectionGSM.u1.thermMin)
                sw.WriteLine("," & configDataDevice.sectionGSM.u1.thermMax)
            Else
                sw.WriteLine("U1=")
            End If
            ' Вторая зона термодатчика
            If (tOn(1)) Then
                sw.Write("U2=" & configDataDevice.sectionGSM.u2.thermMin)
                sw.WriteLine("," & configDataDevice.sectionGSM.u2.thermMax)
            Else
                sw.WriteLine("U2=")
            End If
            ' Третья зона термодатчика
            If (tOn(2)) Then
                sw.Write("U3=" & configDataDevice.sectionGSM.u3.thermMin)
                sw.WriteLine("," & configDataDevice.sectionGSM.u3.thermMax)
            Else
                sw.WriteLine("U3=")
            End If
            ' Четвёртая зона термодатчика
            If (tOn(3)) Then
                ' U4 differs from U1-U3. It carries the sensor number, a stabilisation value and a
                ' direction flag (1 when isIncrease) instead of a min/max pair.
                sw.Write("U4=" & configDataDevice.sectionGSM.u4.numSens)
                sw.Write("," & configDataDevice.sectionGSM.u4.thermoStabil)
                If configDataDevice.sectionGSM.u4.isIncrease Then
                    sw.WriteLine(",1")
                Else
                    sw.WriteLine(",0")
                End If
            Else
                sw.WriteLine("U4=")
            End If

            'пишем секцию ТМ Z0-Z9 изменяем Z0... на !opis!
            For i = 0 To 9
                ' A zone marked "-" (spaces ignored) is written with an empty value, "Z<n>=".
                If (Trim(configDataDevice.sectionGSM.z0_9(i)) = "-") Then
                    sw.WriteLine("Z" & i & "=")
                Else
                    sw.WriteLine("Z" & i & "=" & configDataDevice.sectionGSM.z0_9(i))
                End If
            Next 
        End If

        sw.WriteLine("**** Конфигурация приемно-контрольного прибора ****")
        sw.WriteLine("* TYPE=" & configDataDevice.sectionPK.headPK.TYPE)

        'проверка на новый прибор (код подтипа > 100)
        If (configDataDevice.sectionPK.headPK.SUBTYPE > 100) Then
            ' A SUBTYPE above 100 marks a new panel. The file gets the value minus 100, so a
            ' stored 104 is written as 4. The same test adds the U1-U4 and Z0-Z9 sections above
            ' and LIVE below.
            sw.WriteLine("* SUBTYPE=" & (configDataDevice.sectionPK.headPK.SUBTYPE - 100))
        Else
            sw.WriteLine("* SUBTYPE=" & configDataDevice.sectionPK.headPK.SUBTYPE)
        End If
        sw.WriteLine("* SVER=" & configDataDevice.sectionPK.headPK.SVER)
        sw.WriteLine("* SREV=" & configDataDevice.sectionPK.headPK.SREV)
        sw.WriteLine("* HVER=" & configDataDevice.sectionPK.headPK.HVER)
        sw.WriteLine("* HREV=" & configDataDevice.sectionPK.headPK.HREV)
        sw.WriteLine("* MOD_ID=" & configDataDevice.sectionPK.headPK.MOD_ID)
        '-------------пишем секцию ПК
        sw.Write("TYPES=")
        ' здесь нужен массив зон с кодами прибора hh из бд (пока перед записью обнуляю его)
        '8-ми байтовый массив в 10-ном виде на 8 типов
        For i = 0 To 6
            ' Each of the eight TYPES values is built from the stored type and the zone code at
            ' the same index. ArrCodeZone must hold at least 8 entries.
            sw.Write(ConvDBToConfFile(configDataDevice.sectionPK.TYPES(i), ArrCodeZone(i)) & ",")
        Next i
        sw.Write(ConvDBToConfFile(configDataDevice.sectionPK.TYPES(7), ArrCodeZone(7)))
        sw.WriteLine("")

        ' Nine values are written in hex without padding, so 10 becomes 0xA. MODE must have
        ' indices 0 to 8.
        sw.Write("MODE=") '9 чисел в 16-ной СС
        For i = 0 To 7
            sw.Write("0x" & Hex(configDataDevice.sectionPK.MODE(i)) & ",")
        Next i
        sw.Write("0x" & Hex(configDataDevice.sectionPK.MODE(8)) & "")
        sw.WriteLine("")

        ' PART takes four hex values and must have indices 0 to 3. It is written after
        ' saveChangeMaskInPART has filled it.
        sw.Write("PART=") '4 байта 16-ная СС
        For i = 0 To 2
            sw.Write("0x" & Hex(configDataDevice.sectionPK.PART(i)) & ",")
        Next i
        sw.Write("0x" & Hex(configDataDevice.sectionPK.PART(3)))
        sw.WriteLine()

        For i = 0 To 2
            sw.Write("RELAY" & (i + 1).ToString + "=")
            ' With the normal relay logic and relay 2 set to function 11, relay 2 is written as 0
            ' and relay 3's function 11 is written as 10; any other function of relay 3 is written as
            ' stored. Relay 1 is always written as stored.
            If (isAltLogicRele = False) And (configDataDevice.sectionPK.RELAY(1, 0) = constTRele_AltLogic) Then 'гаснет при условии отсутствии перемычки
                Select Case i
                    Case 1
                        ' This branch is only reached when relay 2 has function 11, so relay 2
                        ' always becomes 0 here.
                        If (configDataDevice.sectionPK.RELAY(i, 0) = constTRele_AltLogic) Then
                            sw.Write("0,")
                        End If
                    Case 2
                        If (configDataDevice.sectionPK.RELAY(i, 0) = constTRele_AltLogic) Then
                            sw.Write("10,") 'меняем местами 10-ПРОГРЕВ и 11-ОХРАНА(ср.описание прибора)
                        Else
                            sw.Write(configDataDevice.sectionPK.RELAY(i, 0) & ",")
                        End If
                    Case Else
                        sw.Write(configDataDevice.sectionPK.RELAY(i, 0) & ",")
                End Select
            Else
                sw.Write(configDataDevice.sectionPK.RELAY(i, 0) & ",")
            End If

            sw.Write("0x" & Hex(configDataDevice.sectionPK.RELAY(i, 1)))
            sw.WriteLine()
        Next i
        sw.WriteLine("D1=" & configDataDevice.sectionPK.D1)
        sw.WriteLine("D2=" & configDataDevice.sectionPK.D2)
        sw.WriteLine("D3=" & configDataDevice.sectionPK.D3)
        sw.WriteLine("D4=" & configDataDevice.sectionPK.D4)
        sw.WriteLine("D5=" & configDataDevice.sectionPK.D5)
        sw.WriteLine("E1=" & configDataDevice.sectionPK.E1)
        sw.WriteLine("E2=" & configDataDevice.sectionPK.E2)
        sw.WriteLine("DOUBLE=" & configDataDevice.sectionPK.logicDOUBLE)

        'проверка на новый прибор
        If (configDataDevice.sectionPK.headPK.SUBTYPE > 100) Then
            sw.WriteLine("LIVE=" & configDataDevice.sectionPK.LIVE)
        End If

        'пишем секцию ТМ ключей
        sw.WriteLine("**** Конфигурация ключей ТМ ****")
        For i = 0 To configDataDevice.sectionKey.Length - 1
            sw.Write("TM" + i.ToString + "=0x" & configDataDevice.sectionKey(i).keyID)
            ' The key tail is padded to two digits, so 5 becomes "05". keyLock follows with no
            ' separator, giving TMn=0x<keyID><tail><keyLock>.
            If configDataDevice.sectionKey(i).tailOfKey < 10 Then
                sw.Write("0")
            End If
            sw.Write(configDataDevice.sectionKey(i).tailOfKey) '06.06.2012 настройка взаимодействия с прибором

            sw.Write(configDataDevice.sectionKey(i).keyLock)
            sw.WriteLine()
        Next i

        'пишем секцию имен зон
        sw.WriteLine("**** Конфигурация имен зон ****")
        For i = 0 To configDataDevice.sectionConfNameZone.Length - 1
            ' Blank zone names are skipped. ZN numbering is 1-based, so index 0 is written as ZN1.
            If (Trim(configDataDevice.sectionConfNameZone(i).textSms) <> "") Then
                sw.Write("ZN" & (i + 1).ToString + "=" & configDataDevice.sectionConfNameZone(i).textSms)
                sw.WriteLine()
            End If
        Next i

        ' The config is closed before the temporary file step, so if that step throws, the config
        ' is already on disk but 0 is not returned.
        sw.Close()
        'создание месторасположения файла для прибора
        sw = New StreamWriter(SaveFileDialog1.InitialDirectory + "\temp", False, System.Text.Encoding.GetEncoding(1251))
        sw.WriteLine()
        sw.Close()
        My.Computer.FileSystem.DeleteFile(SaveFileDialog1.InitialDirectory + "\temp")

        Return 0
    End Function

    '============================================================================
    ' Процедура: WriteConfDevToFileAndDevice 
    '  Назначение: Формирование конфигурационного файла прибора и запись его в прибор
    ' Входные параметры: нет
    ' Выходные параметры: возвращает False - если файл не выгружен или прибор не подключен, иначе True
    '============================================================================
    Private Function WriteConfDevToFileAndDevice() As Boolean
        Dim codeDeviceRow As UInt32 = 0
        Dim selDevice() As UInteger = New UInteger(7) {}  '16-ный код зоны в цифровом виде полученный из БД
        '=====================================выгрузка конфигурационного файла======================
        codeDeviceRow = tableAllDevices.SelectedRows.Item(0).Cells(0).Value
        'пересоздаём структуру
        CreateStructConfigDataDevice(configDataDevice) 'обновляем весь объект конфигурации

        '-----секция GSM считываем в структуру из бд---------------
        If (Not ReadGSMFromDB(codeDeviceRow)) Then 'ошибка при заполнении структуры
            ' A failed read only warns. The export still goes ahead with whatever the structures
            ' hold.
            MsgBox(" Внимание! Ошибка при чтении или заполнении промежуточных структур данных," &
                    " для выгрузки в конфигурационный файл секции GSM! )", MsgBoxStyle.Exclamation, "")
        End If
        '-----секция ПК считываем в структуру из бд---------------
        If (Not ReadPKFromDB(codeDeviceRow, selDevice)) Then 'ошибка при заполнении структуры
            MsgBox(" Внимание! Ошибка при чтении или заполнении промежуточных структур данных," &
                    " для выгрузки в конфигурационный файл секции ПК! )", MsgBoxStyle.Exclamation, "")
        End If
        ' This has to run after ReadPKFromDB and before the file is written, so that PART carries
        ' the control masks.
        saveChangeMaskInPART() '05.07.13 перестанавливаем маски упр. в массив (для корректного вывода в Part)

        '-----считываем в структуру ТМ (ключей)---------------
        If (Not ReadKeyFromDB(codeDeviceRow)) Then 'ошибка при заполнении структуры
            MsgBox(" Внимание! Ошибка при чтении или заполнении промежуточных структур данных," &
                    " для выгрузки в конфигурационный файл секции Кey! )", MsgBoxStyle.Exclamation, "")
        End If
        '-----считываем ниже в структуру имен зон---------------
        If (Not ReadConfNameZoneFromDB(codeDeviceRow)) Then 'ошибка при заполнении структуры
            MsgBox(" Внимание! Ошибка при чтении или заполнении промежуточных структур данных," &
                    " для выгрузки в конфигурационный файл секции 'имен зон'! )", MsgBoxStyle.Exclamation, "")
        End If

        '--------- запись секций в конфигурационный файл
        Select Case WriteConfigDToFile(selDevice, codeDeviceRow)
            Case 0
                'вывод результата
                If seekingLabel = seekingLabel1 Then
                    ' The full loading guide is shown only when seekingLabel equals seekingLabel1.
                    MsgBox(("           Конфигурация  прибора  успешно  выгружена в файл! " & Chr(13) &
                          " Для загрузки в прибор новых параметров (см.'руководство по эксплуатации' стр.22-24):" & Chr(13) &
                          "1)Отсоединить прибор от компьютера; " & Chr(13) &
                          "2)Установить перемычку J2; " & Chr(13) &
                          "3)Нажать кнопку «БЛОК»; " & Chr(13) &
                          "4)Набрать с помощью кнопок управления Зонами Код управления прибором: " & Chr(13) &
                          "    ВС-ПК2 GSM: 2-1-2-1-2-1; " & Chr(13) &
                          "    ВС-ПК4 GSM: 3-3-3; " & Chr(13) &
                          "    ВС-ПК8 GSM: 8-2;" & Chr(13) &
                          "5)Нажать кнопку «ТЕСТ/ЗВУК »; " & Chr(13) &
                          "6)Подождать секунд 10. Короткий звуковой сигнал - признак успеха;" & Chr(13) &
                          "7)Удалить перемычку J2."), MsgBoxStyle.Information, "")
                ElseIf getPathToDeviceVSPKGSM() = "" Then
                    MsgBox("           Конфигурация  прибора  успешно  выгружена в файл! ", MsgBoxStyle.Information, "")
                    ' The file was written, yet False is returned when the label differs and no
                    ' panel is found.
                    Return False '05.07.13 для показа руководства при запуске по конфигурации прибора
                End If
            Case Else
                Return False
        End Select
        ' True after a successful write in every other case, including a connected panel with a
        ' different label, where no message is shown.
        Return True
    End Function

    '--------------------- запись в конфигурационный файл готового файла и и загрузка без перегрузки прибора
    Private Sub ЗаписьКонфигурацииToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles ЗаписьКонфигурацииToolStripMenuItem.Click,
        ЗаписьПараметровToolStripMenuItem.Click
        '---ветвление для записи прибора 4-7 (новый) каждое состояние записи в tek file для него
        If (numOrderTypeDevice > 3) And (numOrderTypeDevice < 7) Then
            ' Types 4 to 6 are written by WriteConfNewDev to the panel's default path. All other
            ' types go through the file dialog.
            WriteConfNewDev() ' записываем файл с путём по умолчанию из папки tek прибора
        Else
            ' для остальных -по технологии старой записи конфигурации файла в программе( элементы 1-2)
            WriteConfDevToFileAndDevice() ' записываем файл, путь которого выберет пользователь
        End If
    End Sub

#End Region

    ' Проверка на размер Базы данных
    Private Sub checkLimSizeDB()

        Dim curSizeDB As Integer = 0 'текущий размер Бд
        'проверка на размер
        Cursor = Cursors.WaitCursor 'курсор ожидания      
        ' Compaction runs only when the file is larger than limSizeDB. The wait cursor covers the
        ' compaction.
        curSizeDB = FileLen(pathToDBS)
        '---вызов при превышении размером файла БД лимита
        If curSizeDB > limSizeDB Then
            ' The database is compacted only in this case; a file at or below the limit is left
            ' untouched.
            compressionDB() ' сжатие базы данных 
        End If
        Cursor = Cursors.Default 'курсор обычный
    End Sub

    ' событие по выходу из программы
    Private Sub ВыходToolStripMenuItem_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) _
         Handles ВыходToolStripMenuItem.Click, ВыходToolStripMenuItem1.Click
        'сжатие базы данных  при необходимости
        checkLimSizeDB()
        End ' закрытие если н-но 
    End Sub

    ' закрытие окна: сжатие базы данных при необходимости, как и при выходе
    Private Sub mainFormVS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        checkLimSizeDB()
    End Sub

    ' копия базы данных
    Private Sub КопияБДToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles КопияБДToolStripMenuItem.Click, КопияБДToolStripMenuItem1.Click
        copyDBWithNewName()
    End Sub

    ' настройки вида программы
    Private Sub menuImagePro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles menuImagePro.Click, ВидПрограммыToolStripMenuItem.Click
        Dim checks() As CheckBox = {childSetting.chbIsColmnParmtrs, childSetting.chbIsColmnNames, childSetting.cbAllTablesAlwaysVisible,
                                    childSetting.cbAllTablesAlwaysVisibleHz, childSetting.cbResetZoneToRele}
        Dim before() As Boolean = checks.Select(Function(c) c.Checked).ToArray()
        ' .NET starts each ShowDialog with no result; Mono keeps the last OK
        childSetting.DialogResult = DialogResult.None
        If childSetting.ShowDialog(Me) = DialogResult.OK Then
            ReSizeTableDivisionsAndZones()
            If tableAllDevices.RowCount > 0 Then selectZones(False, CStr(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value), 0)
        Else
            For i As Integer = 0 To checks.Length - 1
                checks(i).Checked = before(i)
            Next
        End If
    End Sub

    ' контроль температуры (только для приборов, которым он доступен)
    Private Sub КонтрольТемпературыToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles КонтрольТемпературыToolStripMenuItem1.Click, ToolStripButton5.Click
        If Not КонтрольТемпературыToolStripMenuItem1.Enabled Then Exit Sub
        childCtrlTempDevice.ShowDialog(Me)
    End Sub

    ' журнал событий прибора
    Private Sub ЖурналСобытийToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ЖурналСобытийToolStripMenuItem.Click
        Dim childJrnEvents As New jrnEvents
        childJrnEvents.ShowDialog(Me)
    End Sub

    ' установка часов реального времени прибора
    Private Sub УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem.Click, УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1.Click
        SetWatchDevice()
    End Sub

    ' о программе
    Private Sub ОПрограммеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ОПрограммеToolStripMenuItem.Click, ToolStripButton6.Click
        MsgBox(My.Application.Info.Title & Chr(13) & "Версия " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, "О программе")
    End Sub

    '--------------подпрограммы выбора и разукрашивания тактик---------------------
    '---сброс цвета 
    Private Sub SetDefColorAllTaktik()
        НадежнаяОхранаToolStripMenuItem.BackColor = Color.WhiteSmoke
        ОхранаОтПожараToolStripMenuItem.BackColor = Color.WhiteSmoke
        ДляДомаИОфисаВариант1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        ДляДомаИОфисаВариант2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        МинимальнаяВСПК2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        УправлениетепломToolStripMenuItem.BackColor = Color.WhiteSmoke
        ДачаToolStripMenuItem.BackColor = Color.WhiteSmoke
    End Sub


    '---выбор тактики: типы и разделы зон выбранного прибора по её названию
    ' Тип каждой зоны по тактике (0 охранная, 1 точка доступа, 2 пожарная, 3 технологическая)
    Private Function TaktikZoneTypes(ByVal numTaktik As Integer, ByVal countZone As Integer) As Integer()
        Dim types(countZone - 1) As Integer
        Select Case numTaktik
            Case 1 : types(0) = techZone                                      ' управление теплом, контроль протечки
            Case 2, 7 : types(0) = alarmPAZone                                ' минимальная, надежная охрана
            Case 3 : types(0) = alarmPAZone : types(countZone - 1) = fireZone ' дача
            Case 4, 5 : types(0) = alarmPAZone : types(1) = fireZone          ' для дома и офиса
            Case 6 : For i As Integer = 0 To countZone - 1 : types(i) = fireZone : Next ' охрана от пожара
        End Select
        Return types
    End Function

    Private Sub ApplyTaktik(ByVal numTaktik As Integer, ByVal itemTaktik As ToolStripMenuItem)
        If tableAllDevices.CurrentRow Is Nothing Then Exit Sub
        ' доступность тактик для типа прибора
        ВыборТактикиToolStripMenuItem_MouseDown(itemTaktik, Nothing)
        If Not itemTaktik.Enabled Then Exit Sub
        If MsgBox("ВНИМАНИЕ!  Тактика '" & itemTaktik.Text & "' заменит типы, разделы, SMS и реле зон прибора!     Продолжить?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Внимание!") = MsgBoxResult.Cancel Then Exit Sub

        Dim codeDev As UInteger = CUInt(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value)
        Dim types() As Integer = TaktikZoneTypes(numTaktik, tableZones.RowCount)
        For i As Integer = 0 To tableZones.RowCount - 1
            ' охранные зоны - в раздел 1 (вариант 2: вторая половина - в раздел 2)
            Dim numDiv As Integer = 0
            If types(i) = alarmZone Or types(i) = alarmPAZone Then numDiv = If(numTaktik = 5 And i >= tableZones.RowCount \ 2, 2, 1)
            Dim codeDiv As UInteger = 0
            If numDiv > 0 Then
                codeDiv = CUInt(tableDivisions(0, numDiv - 1).Value)
                dataIO_DB.UpdateDivisToDB(codeDiv, typeDivAndZone(alarmZone), CStr(tableDivisions(3, numDiv - 1).Value))
            End If
            Dim codeZone As UInteger = CUInt(tableZones(0, i).Value)
            If types(i) <> alarmZone And types(i) <> alarmPAZone Then dataIO_DB.DelKeysZone(codeZone)
            dataIO_DB.UpdateZoneToDB(codeZone, CUInt(types(i)), codeDiv, CStr(tableZones(3, i).Value))
            ' разделы и реле - как при смене типа зоны кнопкой OK (таблица зон ещё прежняя)
            Dim oldNumDiv As String = CStr(tableZones(5, i).Value)
            UpdatePartZone(codeDev, i, {CStr(tableZones(2, i).Value), "", If(oldNumDiv = "-", "0", oldNumDiv)}, typesZone(types(i)), numDiv)
            ResetZoneOfNewType(codeDev, CInt(codeZone), i)
        Next
        If numTaktik = 1 Then ManageHeat(True)
        updateAfterSelDevice(False, codeDev)
        SetDefColorAllTaktik()
        itemTaktik.BackColor = Color.LightGray
    End Sub

    Private Sub УправлениетепломToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles УправлениетепломToolStripMenuItem.Click, ToolStripMenuItem1.Click
        ApplyTaktik(1, УправлениетепломToolStripMenuItem)
    End Sub

    Private Sub МинимальнаяВСПК2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles МинимальнаяВСПК2ToolStripMenuItem.Click, ToolStripMenuItem2.Click
        ApplyTaktik(2, МинимальнаяВСПК2ToolStripMenuItem)
    End Sub

    Private Sub ДачаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ДачаToolStripMenuItem.Click, ToolStripMenuItem3.Click
        ApplyTaktik(3, ДачаToolStripMenuItem)
    End Sub

    Private Sub ДляДомаИОфисаВариант1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ДляДомаИОфисаВариант1ToolStripMenuItem.Click, ToolStripMenuItem4.Click
        ApplyTaktik(4, ДляДомаИОфисаВариант1ToolStripMenuItem)
    End Sub

    Private Sub ДляДомаИОфисаВариант2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ДляДомаИОфисаВариант2ToolStripMenuItem.Click, ToolStripMenuItem5.Click
        ApplyTaktik(5, ДляДомаИОфисаВариант2ToolStripMenuItem)
    End Sub

    Private Sub ОхранаОтПожараToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ОхранаОтПожараToolStripMenuItem.Click, ToolStripMenuItem6.Click
        ApplyTaktik(6, ОхранаОтПожараToolStripMenuItem)
    End Sub

    Private Sub НадежнаяОхранаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles НадежнаяОхранаToolStripMenuItem.Click, ToolStripMenuItem7.Click
        ApplyTaktik(7, НадежнаяОхранаToolStripMenuItem)
    End Sub

    ' ------------Проверка наличия типа и выбор доступности такик
    Private Sub ВыборТактикиToolStripMenuItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ВыборТактикиToolStripMenuItem.MouseDown
        Dim codeTypeDevice As Integer 'тип прибора
        Dim sizeDevice As Integer = 0
        Dim answer As Integer
        Dim typeDeviceText As String
        ' With no current row nothing changes, and the menu items keep their previous Enabled
        ' state.
        If (tableAllDevices.CurrentRow Is Nothing) Then
        Else
            typeDeviceText = tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value
            If (typeDeviceText Is Nothing) Then
                typeDeviceText = ""
                ' If the user chooses to stay, no item is enabled or disabled and the previous
                ' state remains.
                codeTypeDevice = 7
                answer = MsgBox(" Внимание! Тип прибора не удалось определить. Выйти из программы?",
                                MsgBoxStyle.YesNo)
                If answer = MsgBoxResult.Yes Then
                    End
                    Exit Sub
                Else
                End If
            Else
                ' All modes are enabled first and then removed per panel type. An old code and its
                ' code plus 100 get the same set, for example 4 and 104.
                codeTypeDevice = dataIO_DB.ConvTypeDeviceTextToDig(typeDeviceText, sizeDevice)
                'из таблицы устанавливаем доступность и выводим все доступные тактики
                НадежнаяОхранаToolStripMenuItem.Enabled = True
                ОхранаОтПожараToolStripMenuItem.Enabled = True
                ДляДомаИОфисаВариант1ToolStripMenuItem.Enabled = True
                ДляДомаИОфисаВариант2ToolStripMenuItem.Enabled = True
                МинимальнаяВСПК2ToolStripMenuItem.Enabled = True
                УправлениетепломToolStripMenuItem.Enabled = True
                ДачаToolStripMenuItem.Enabled = True

                Select Case codeTypeDevice
                    Case 8, 108
                        МинимальнаяВСПК2ToolStripMenuItem.Enabled = False
                        ДачаToolStripMenuItem.Enabled = False
                    Case 4, 104
                        МинимальнаяВСПК2ToolStripMenuItem.Enabled = False
                    Case 2, 102
                        'выбор тактик
                        ДляДомаИОфисаВариант2ToolStripMenuItem.Enabled = False ' скрываем доп. вар. тактики
                        ДачаToolStripMenuItem.Enabled = False ' скрываем выбор 'дачи' - пока глюк

                    ' For an unknown type every mode is disabled if the user stays in the program.
                    Case Else
                        '------------при неопределённом приборе поступаем как будто прибор не определен
                        answer = MsgBox(" Внимание! Тип прибора не удалось определить. Выйти из программы?",
                                        MsgBoxStyle.YesNo)
                        If answer = MsgBoxResult.Yes Then
                            End
                        End If
                        '--------- отключаем все тактики
                        НадежнаяОхранаToolStripMenuItem.Enabled = False
                        ОхранаОтПожараToolStripMenuItem.Enabled = False
                        ДляДомаИОфисаВариант1ToolStripMenuItem.Enabled = False
                        ДляДомаИОфисаВариант2ToolStripMenuItem.Enabled = False
                        МинимальнаяВСПК2ToolStripMenuItem.Enabled = False
                        УправлениетепломToolStripMenuItem.Enabled = False
                        ДачаToolStripMenuItem.Enabled = False
                        Exit Sub
                End Select
            End If
        End If
    End Sub

End Class
