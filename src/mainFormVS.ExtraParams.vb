'------------------------------------------------------------
Partial Public Class mainFormVS
    Inherits System.Windows.Forms.Form

    '########################################################################################################################
    '
    '   Процедуры открытия/закрытия, программного заполнения таблиц
    '
    '########################################################################################################################


    '------------------------------------------------------------------------------------------------------------------
    Private Sub createToolTipText()
        ' Tooltips are set per cell on the rows that already exist, so rows added to these tables
        ' later have no tooltip until this procedure runs again.
        Dim i As Integer
        'обработка название колонок :
        For i = 0 To tableAllDevices.RowCount - 1
            ' Column 0 of tableAllDevices gets no tooltip; the loop covers columns 1 to 5 of each
            ' row.
            tableAllDevices.Rows(i).Cells(1).ToolTipText = "Порядковый номер"
            tableAllDevices.Rows(i).Cells(2).ToolTipText = "Тип прибора"
            tableAllDevices.Rows(i).Cells(3).ToolTipText = "Наименование прибора, его номер, так как он будет произноситься при дозвоне на телефон."
            tableAllDevices.Rows(i).Cells(4).ToolTipText = "Номер телефона с префиксом "
            tableAllDevices.Rows(i).Cells(5).ToolTipText = "Пояснения к прибору"
        Next
        ' Event-group columns of the telephone table are addressed through
        ' PrjConstants.indGrTelCall(0..7) rather than fixed numbers, so moving those columns only
        ' needs that array changed; columns 11 and 13 are still hard-coded.
        For i = 0 To tableTel_GrpEvents.RowCount - 1
            tableTel_GrpEvents.Rows(i).Cells(1).ToolTipText = "Порядковый номер"
            tableTel_GrpEvents.Rows(i).Cells(2).ToolTipText = "Номер телефона с префиксом "
            ' Each event-group tooltip lists the events in that group, one per line, joined with
            ' vbNewLine.
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(0)).ToolTipText = "Постановка зоны на охрану " & vbNewLine & _
                        " Снятие зоны с охраны " & vbNewLine & " Постановка раздела на охрану " & vbNewLine & " Снятие раздела с охраны" & vbNewLine & " Нарушение в охранной зоне "
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(1)).ToolTipText = "Тревога в охранной зоне " & vbNewLine & " Сработала тревожная кнопка в охранной зоне "
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(2)).ToolTipText = "Пожар в пожарной зоне"
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(3)).ToolTipText = "Внимание в пожарной зоне"
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(4)).ToolTipText = " Прибор включен " & vbNewLine & " Прибор открыт " & vbNewLine & " Прибор закрыт " _
                        & vbNewLine & " Неисправность линии оповещения " & vbNewLine & " Восстановление линии оповещения " & vbNewLine & " Неисправность в пожарной зоне " _
                        & vbNewLine & " Нарушение в технологической зоне " & vbNewLine & " Восстановление в технологической зоне " & vbNewLine & " Выполнено конфигурирование прибора"
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(5)).ToolTipText = "Сеть 220В выключена " & vbNewLine & " Сеть 220В включена "
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(6)).ToolTipText = "Аккумулятор разряжен " & vbNewLine & " Аккумулятор отсутствует " & vbNewLine & " Аккумулятор в норме "
            tableTel_GrpEvents.Rows(i).Cells(PrjConstants.indGrTelCall(7)).ToolTipText = "Ответ на запрос баланса счета " & vbNewLine & " Ответ на запрос о температуре "
            ' Fixed column indexes here must match the layout of tableTel_GrpEvents; a shifted
            ' column would get the wrong tooltip without any error.
            tableTel_GrpEvents.Rows(i).Cells(11).ToolTipText = "Продолжать или нет дозвон"
            tableTel_GrpEvents.Rows(i).Cells(13).ToolTipText = "'Кому' или 'куда' звонить"
        Next
        ' Divisions table: columns 1 to 4 get tooltips, column 0 is left alone.
        For i = 0 To tableDivisions.RowCount - 1
            tableDivisions.Rows(i).Cells(1).ToolTipText = "Порядковый номер"
            tableDivisions.Rows(i).Cells(2).ToolTipText = "Тип раздела"
            tableDivisions.Rows(i).Cells(3).ToolTipText = "Наименование раздела"
            tableDivisions.Rows(i).Cells(4).ToolTipText = "Ключи раздела (номера ключей - всех зон входящих в раздел)"
        Next
        ' Zones table skips columns 0 and 4; only 1, 2, 3, 5 and 6 receive text.
        For i = 0 To tableZones.RowCount - 1
            tableZones.Rows(i).Cells(1).ToolTipText = "Порядковый номер"
            tableZones.Rows(i).Cells(2).ToolTipText = "Тип зоны"
            tableZones.Rows(i).Cells(3).ToolTipText = "Наименование зоны"
            ' Column 5 holds the division number the zone belongs to; btnExtraZone_Click later
            ' reads this same column to find the division.
            tableZones.Rows(i).Cells(5).ToolTipText = "Номер раздела, в который входит зона (список номеров в один из которых может войти зона)"
            tableZones.Rows(i).Cells(6).ToolTipText = "Ключи зоны (номера ключей в приборе)"
        Next
    End Sub

    '########################################################################################################################
    '
    '   Действия на форме Доп. параметры прибора, зоны, контроллера
    '
    '########################################################################################################################
    '------------------------------------------------------------------------------------------------------------------
    '   Заполнение массива 1 Доп. параметров прибора значениями с формы

    Private Function fillArrFromForme(ByVal forma As ExtParamOnDevice) As String()
        ' Ten slots, indexes 0 to 9; they are filled in the order UpdateAddParamsOfDev receives
        ' them from btnExtraDevices_Click.
        Dim arrPropValues(9) As String
        ' Relay bit mask: relay 1 is bit 0, relay 2 bit 1, relay 3 bit 2.
        Dim maskRele As Byte = 0

        ' Combo positions are stored reversed: SelectedIndex 0 gives 3 and SelectedIndex 3 gives
        ' 0, so these four lists are expected to have four entries.
        arrPropValues(0) = 3 - forma.timeFreeAccess.SelectedIndex
        arrPropValues(1) = 3 - forma.pauseSetGuard.SelectedIndex
        arrPropValues(2) = 3 - forma.pauseAlarmZone.SelectedIndex
        arrPropValues(3) = 3 - forma.pausChkFireZonVerifn.SelectedIndex
        ' This list is reversed against 2, so with three entries index 0 gives 2 and index 2 gives
        ' 0.
        arrPropValues(4) = 2 - forma.timeReactnZonOnSensor.SelectedIndex
        ' Check boxes are stored as the text "True" or "False" from Boolean.ToString.
        arrPropValues(5) = forma.chkExtChainsOpovshl.Checked.ToString
        arrPropValues(6) = forma.ctrlExtRPS.Checked.ToString


        ' Example: relays 1 and 3 checked and relay 2 clear gives 4 + 1 = 5.
        If forma.chbRele3.Checked Then maskRele += 4
        If forma.chbRele2.Checked Then maskRele += 2
        If forma.chbRele1.Checked Then maskRele += 1

        ' The byte mask is written into the String array through implicit conversion, e.g. "5".
        arrPropValues(7) = maskRele

        ' Indexes 8 and 9 carry the double-relay and alternative-logic flags as "True"/"False".
        arrPropValues(8) = forma.doubleRele.Checked.ToString
        arrPropValues(9) = forma.altLogicRele.Checked.ToString

        ' The function result is assigned by name, returning the whole filled array.
        fillArrFromForme = arrPropValues
    End Function

    '------------------------------------------------------------------------------------------------------------------
    ' Доп параметры приборов - блокировка параметров точки доступа

    Private Sub IfPK8_LockPointAccess()

        ' Column 2 of the current device row holds the device type text; only typesDevice(0) locks
        ' the access-point controls, any other type unlocks them.
        If tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value = PrjConstants.typesDevice(0) Then

            ' Both controls are switched together, so the access-point time and mode are either
            ' both editable or both locked.
            childExtraOnDevice.timeFreeAccess.Enabled = False
            childExtraOnDevice.modePointAccess.Enabled = False

        Else

            ' The Else branch re-enables them because childExtraOnDevice can carry a disabled
            ' state left by an earlier device.
            childExtraOnDevice.timeFreeAccess.Enabled = True
            childExtraOnDevice.modePointAccess.Enabled = True
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------
    '   Доп параметры приборов - кнопка дочерней формы
    Private Sub btnExtraDevices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExtraDevices.Click

        Dim devCode As Integer
        Dim arrDigParams() As String
        ' isPointDoctp is not changed anywhere in this method, so UpdateZoneToDB below always
        ' receives 0 for it.
        Dim isPointDoctp As Integer = 0
        'переменная для хранения текущего параметра "Точка доступа" перед изменением настроек
        Dim oldCheckPointAccess As Boolean = PrjConstants.checkPointAccess

        ' With an empty device table there is nothing to edit, so the dialog is not shown.
        If tableAllDevices.RowCount < 1 Then Return
        ' A negative selection index falls back to the first row.
        If nTDevSelect < 0 Then nTDevSelect = 0

        ' Column 0 of the device table holds the device code used as the key for every database
        ' call in this method.
        devCode = tableAllDevices.Item(0, nTDevSelect).Value

        ' When GetAddParamsOfDev returns Nothing, the whole fill block below is skipped and the
        ' dialog controls keep whatever values they already hold.
        arrDigParams = dataIO_DB.GetAddParamsOfDev(devCode)

        'Заполнение полей форм расширенных свойств выбранного прибора
        If Not arrDigParams Is Nothing Then

            ' Stored values are put straight into SelectedIndex and Checked through implicit
            ' conversion of the strings.
            childExtraOnDevice.timeFreeAccess.SelectedIndex = arrDigParams(0)    '-время свободного доступа
            childExtraOnDevice.pauseSetGuard.SelectedIndex = arrDigParams(1)     '-пауза перед постановкой под охрану
            childExtraOnDevice.pauseAlarmZone.SelectedIndex = arrDigParams(2)    '-пауза перед взятием под охрану технологической зоны
            childExtraOnDevice.pausChkFireZonVerifn.SelectedIndex = arrDigParams(3) '-пауза перед проверкой пожарной зоны при верификации зоны
            childExtraOnDevice.timeReactnZonOnSensor.SelectedIndex = arrDigParams(4) '-время реакции зоны при переходе в тревогу при исчезновении
            '                                                                   сигнала
            childExtraOnDevice.chkExtChainsOpovshl.Checked = arrDigParams(5)    '-управление внешней цепью оповещ.
            ' Strings such as "True"/"False" from the stored array become Boolean here by implicit
            ' conversion.
            childExtraOnDevice.ctrlExtRPS.Checked = arrDigParams(6)             '-управление внешним ИП


            '-управление внешним ИП-радиоканалом
            '3,2,1 + 4-й за недокументированную функцию

            '----------------------------------------------- данные инженера
            Select Case CInt(arrDigParams(7))

                ' The relay box is checked only when the stored type is constTRele_DIST. Any other
                ' type unchecks it.
                Case constTRele_DIST
                    childExtraOnDevice.chbRele1.Checked = True
                Case Else
                    childExtraOnDevice.chbRele1.Checked = False
            End Select

            ' Element 8 drives chbRele2 by the same rule: checked only for constTRele_DIST.
            Select Case CInt(arrDigParams(8))

                Case constTRele_DIST
                    childExtraOnDevice.chbRele2.Checked = True
                Case Else
                    childExtraOnDevice.chbRele2.Checked = False
            End Select

            ' Element 9 drives chbRele3 the same way.
            Select Case CInt(arrDigParams(9))

                Case constTRele_DIST
                    childExtraOnDevice.chbRele3.Checked = True
                Case Else
                    childExtraOnDevice.chbRele3.Checked = False
            End Select

            'По умолчанию настройки в форме устанавливаем так, как в ПК8
            childExtraOnDevice.doubleRele.Enabled = False
            'заносим в глобальную
            PrjConstants.isDoubleReleAccess = False

            '2/ проверим, является ли данный прибор П-мета или Шн , кот не поддерживает двойные реле
            If (dataIO_DB.IsDoubleRele() And Not dataIO_DB.IsTermostabilization(devCode)) Then

                ' The plain And evaluates both calls; the double relay box is editable only when
                ' IsDoubleRele is true and the device is not thermostabilised.
                childExtraOnDevice.doubleRele.Enabled = True
                'заносим в глобальную
                PrjConstants.isDoubleReleAccess = True

                ' This branch and the Else branch read elements 10 and 11, so the array returned
                ' by GetAddParamsOfDev must hold at least 12 values here. fillArrFromForme only
                ' writes indexes 0 to 9.
                childExtraOnDevice.doubleRele.Checked = arrDigParams(10)

                ' With the double relay off, the alternative logic flag comes from element 11 of
                ' the stored array.
                If Not childExtraOnDevice.doubleRele.Checked Then
                    childExtraOnDevice.altLogicRele.Checked = arrDigParams(11)
                Else
                    ' Double relay and alternative logic exclude each other: when double relay is
                    ' on, alternative logic is forced off and its box disabled.
                    childExtraOnDevice.altLogicRele.Checked = Not childExtraOnDevice.doubleRele.Checked
                    childExtraOnDevice.altLogicRele.Enabled = Not childExtraOnDevice.doubleRele.Checked
                End If

            Else
                ' Devices without double-relay support always show the box cleared, while
                ' alternative logic still comes from element 11 and stays editable.
                childExtraOnDevice.doubleRele.Checked = False

                ' Re-enabling here undoes a disable left from an earlier device that had double
                ' relay on.
                childExtraOnDevice.altLogicRele.Checked = arrDigParams(11)
                childExtraOnDevice.altLogicRele.Enabled = True
            End If

            ' Only the zone in row 0 is checked: if its type does not start with the three letters
            ' "Охр", the access-point controls are cleared and locked.
            If Mid(tableZones.Item(2, 0).Value, 1, 3) <> "Охр" Then
                childExtraOnDevice.timeFreeAccess.Enabled = False
                childExtraOnDevice.timeFreeAccess.Text = 0
                childExtraOnDevice.modePointAccess.Enabled = False
                childExtraOnDevice.modePointAccess.Checked = False
            End If

        End If


        ' This check runs even when no stored parameters were found, so the device-type lock
        ' applies either way.
        If Mid(tableZones.Item(2, 0).Value, 1, 3) = "Охр" Then IfPK8_LockPointAccess()

        'PK8Light и ПКШС не имеют парам. по точкам доступа
        If tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value = PrjConstants.typesDevice(0) _
            Or tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value = PrjConstants.typesDevice(3) Then

            ' Device types typesDevice(0) and typesDevice(3) have their access-point controls
            ' hidden and the group disabled; other types show them again.
            childExtraOnDevice.modePointAccess.Visible = False
            childExtraOnDevice.timeFreeAccess.Visible = False
            childExtraOnDevice.grpPointAccess.Enabled = False

        Else

            ' Visibility is restored explicitly because the same dialog object may still be hidden
            ' from a previous device.
            childExtraOnDevice.modePointAccess.Visible = True
            childExtraOnDevice.timeFreeAccess.Visible = True
            childExtraOnDevice.grpPointAccess.Enabled = True
        End If


        ' The dialog is modal with this form as owner; the method pauses here until it closes.
        childExtraOnDevice.ShowDialog(Me)

        ' The dialog reports which button closed it through PrjConstants.endBttnPrsExtForm, so
        ' that value must be read only after ShowDialog returns; any other value discards the
        ' edits.
        If PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok Then

            ' форма закрыта, и мы щелкнули кнопку "ОК"
            arrDigParams = fillArrFromForme(childExtraOnDevice)

            'Обновление Доп параметров прибора:
            dataIO_DB.UpdateAddParamsOfDev(devCode, arrDigParams)
            ' Пересоздаем (обновляем) список типов зон в зависимости от флага
            Dim addTypeZone(0) As String

            ' The zone type list is rebuilt only when the dialog changed
            ' PrjConstants.checkPointAccess. The value it had before the dialog is held in
            ' oldCheckPointAccess.
            If oldCheckPointAccess <> PrjConstants.checkPointAccess Then

                ' With access point on, the list holds only typesZone(1); with it off, it holds
                ' the four types 0, 2, 3 and 4.
                If PrjConstants.checkPointAccess Then
                    addTypeZone(0) = PrjConstants.typesZone(1)

                Else
                    ' ReDim without Preserve replaces the one-slot array with a fresh four-slot
                    ' one before it is filled.
                    ReDim addTypeZone(3)
                    addTypeZone(0) = PrjConstants.typesZone(0)
                    addTypeZone(1) = PrjConstants.typesZone(2)
                    addTypeZone(2) = PrjConstants.typesZone(3)
                    addTypeZone(3) = PrjConstants.typesZone(4)
                End If

                ' CreateListTypesZone receives 0 and the chosen list, rebuilding the available
                ' zone types.
                CreateListTypesZone(0, addTypeZone)
            End If

            ' The previous type of zone row 0 is kept so the Else branch can tell whether that
            ' zone was the access point before.
            Dim oldTypeZ As String = tableZones.Item(2, 0).Value

            If PrjConstants.checkPointAccess Then
                ' Turning access point on always turns zone row 0 into the access point type and
                ' resets its name cell.
                tableZones.Item(2, 0).Value = "Охранная - Точка доступа"

                tableZones.Item(3, 0).Value = "Имя зоны"
            Else
                ' Turning it off reverts row 0 to the plain alarm type only if it had been the
                ' access point; other types stay as they are.
                If oldTypeZ = "Охранная - Точка доступа" Then tableZones.Item(2, 0).Value = "Охранная"
            End If


            ' при переходе в отдельную Охранную зону из зоны "Точка Доступа": заново обновляем значения в форме "Ключи"
            If oldCheckPointAccess <> PrjConstants.checkPointAccess Then

                ' The reminder to enter an access key appears only when access point has just been
                ' switched on.
                If PrjConstants.checkPointAccess Then MsgBox("Внимание! Для корректной работы 'Точки доступа' не забудьте ввести ключ доступа! ", MsgBoxStyle.Information, "Внимание! Введите ключ доступа!")

                ' Zone row 0 is written back with its code from column 0, its type converted from
                ' text to a number by ConvTypeZoneTextToDig and its name from column 3.
                dataIO_DB.UpdateZoneToDB(tableZones.Item(0, 0).Value, dataIO_DB.ConvTypeZoneTextToDig(tableZones.Item(2, 0).Value), isPointDoctp, tableZones.Item(3, 0).Value)
            End If

        End If

    End Sub

    '########################################################################################################################
    '
    '   Д О П О Л Н И Т Е Л Ь Н А Я    Ф О Р М А    З О Н Ы
    '
    '########################################################################################################################
    Private Sub EnabledOtherTableBtn(ByVal numberTable As Integer, ByVal valueEnabled As Boolean)

        ' Each case switches the other table areas, leaving the area of the named table as it is;
        ' a number matching no case changes nothing.
        Select Case numberTable

            ' For the device table, SplitVtlDevice.Panel1 is untouched and the other three panels
            ' follow valueEnabled.
            Case tablDevice
                SplitVtlDevice.Panel2.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel1.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel2.Enabled = valueEnabled

            Case tablTelCalls
                SplitVtlDevice.Panel1.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel1.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel2.Enabled = valueEnabled

            Case tablDivision
                SplitVtlDevice.Panel1.Enabled = valueEnabled
                SplitVtlDevice.Panel2.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel2.Enabled = valueEnabled

            Case tablZones
                SplitVtlDevice.Panel1.Enabled = valueEnabled
                SplitVtlDevice.Panel2.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel1.Enabled = valueEnabled

            ' moveRecTelCall_ switches the same panels as tablTelCalls.
            Case moveRecTelCall_
                SplitVtlDevice.Panel1.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel1.Enabled = valueEnabled
                SplitVtlDivisionZones.Panel2.Enabled = valueEnabled

                ' Only moveRecTelCall_ also switches the telephone event table itself.
                tableTel_GrpEvents.Enabled = valueEnabled
        End Select
    End Sub

    '------------------------------------------------------------------------------------------------------------------
    ' Сохранение смс-текста и управляющих реле зоны

    Private Sub saveSmsReleInZone(ByVal codeZone As UInteger, ByVal sms As String, _
                                    ByVal rele1 As Boolean, ByVal rele2 As Boolean, ByVal rele3 As Boolean)

        ' Relay flags are packed into three bits: rele1 is 1, rele2 is 2 and rele3 is 4.
        Dim ctrR As Byte = 0

        ' Example: rele1 and rele3 set gives ctrR = 5; no relays gives 0.
        If rele3 Then ctrR += 4
        If rele2 Then ctrR += 2
        If rele1 Then ctrR += 1

        ' SMS text and the packed relay byte are stored for the zone in one call.
        dataIO_DB.UpdateAddParmsZone(codeZone, sms, ctrR)
    End Sub


    '########################################################################################################################
    '
    '   Д О П О Л Н И Т Е Л Ь Н А Я    Ф О Р М А    З О Н Ы
    '
    '########################################################################################################################
    Private Sub EnableControlsNotForPointAccess(ByRef forma As extParamAlarmZon, ByVal typeZone As String)

        ' Enables or disables the controls that an access point zone must not use.
        Dim isNotPointAccess As Boolean = False

        'Если зона - точка доступа - тогда гасим (делаем неактивными) элементы
        If typeZone <> "Охранная - Точка доступа" Then isNotPointAccess = True

        ' Each option and its label follow the same flag, so the label appears greyed out together
        ' with its control.
        forma.alarmButton.Enabled = isNotPointAccess
        forma.controlTailOff.Enabled = isNotPointAccess
        forma.chb24hour.Enabled = isNotPointAccess
        forma.lbAlarmButton.Enabled = isNotPointAccess
        forma.lbControlTailOff.Enabled = isNotPointAccess
        forma.lbChb24hour.Enabled = isNotPointAccess

    End Sub


    '########################################################################################################################
    '
    '   Действия при нажатии на кнопки форм Д О П О Л Н И Т Е Л Ь Н О
    '
    '##################################################################################################################################
    '------------------------------------------------------------------------------------------------------------------
    ' Доп параметры зон - кнопка дочерней формы
    'Всегда выводим только одну форму, исходя из типа!!!
    Private Sub btnExtraZone_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles btnExtraZone.Click

        ' A new alarm zone dialog is created on every click, so it starts with its default control
        ' state.
        Dim childExtraZoneAL As New extParamAlarmZon
        Dim codeZone As UInteger = 0
        Dim nTZoneSelect As Integer = 0
        Dim typeZone As String
        Dim rdTypeZone As String = ""  'переменные для обнаружения типа записи в выборке
        Dim chgData As Boolean 'Были в форме изменения или нет

        Dim arrDigParams() As Boolean
        Dim smsZone As String = ""
        Dim ctrlRele1, ctrlRele2, ctrlRele3 As Byte
        Dim sqlCount24h As String = ""
        Dim reader As OleDb.OleDbDataReader

        chgData = False

        'перем для хранения данных о количестве зон с пост. под охрану в выбранном разделе
        Dim count24hZones As Integer = 0

        '1. Определяем выбранную строку и соответствующий код зоны
        nTZoneSelect = tableZones.SelectedRows(0).Index

        ' Only rows 0 to 7 are accepted because the row number is used below as a bit position
        ' inside the byte-wide relay values.
        If nTZoneSelect < 0 Or nTZoneSelect > 7 Then

            MsgBox("ВНИМАНИЕ!  Номер строки в таблице зоны определен не верно ! ", MsgBoxStyle.Critical, "Внимание!")
            Return
        End If
        ' The type text in column 2 is kept in full for EnableControlsNotForPointAccess, which
        ' needs the exact access-point wording.
        typeZone = CStr(tableZones.Rows(nTZoneSelect).Cells(2).Value)

        rdTypeZone = typeZone
        ' The branch is chosen by the first three characters after trimming, so "Охранная" and
        ' "Охранная - Точка доступа" both go to the alarm case.
        rdTypeZone = Mid(Trim(rdTypeZone), 1, 3)

        ' Column 0 holds the zone code used as the key in every database call below.
        codeZone = CUInt(tableZones.Rows(nTZoneSelect).Cells(0).Value)

        ' Types with other prefixes match no case, so no dialog is shown and chgData stays False.
        Select Case rdTypeZone

            '--------------- ОХРАННАЯ ЗОНА ---------------------------------------------
            Case "Охр"

                ' Column 5 holds either "-" for no division or the division number starting at 1.
                Dim numDivZone As Integer = 0
                'проверяем наличие в разделах взятых под охр. зон с круглосуток. тактикой
                If tableZones.Item(5, tableZones.CurrentRow.Index).Value <> "-" Then

                    ' Example: column 5 holds "2", so row 1 of tableDivisions supplies the
                    ' division code in its column 0.
                    numDivZone = tableZones.Item(5, tableZones.CurrentRow.Index).Value
                    ' COUNT of a column counts the non-null Т_Круглосуточно values among zones of
                    ' that division.
                    sqlCount24h = "SELECT count(Зоны.Т_Круглосуточно) FROM Зоны WHERE Зоны.КодРаздела=" & CLng(tableDivisions.Item(0, numDivZone - 1).Value)
                    reader = dataIO_DB.MakeQuery(sqlCount24h)

                    ' Reset before reading so a query with no row leaves the count at 0.
                    count24hZones = 0
                    If reader.Read Then
                        count24hZones = reader.GetInt32(0)

                        ' When more than one such zone is counted, the whole 24-hour panel of the
                        ' dialog is disabled.
                        If count24hZones > 1 Then childExtraZoneAL.panelForEnabledT24h.Enabled = False
                    End If
                    ' The reader is closed before the further database calls in this method.
                    reader.Close()

                End If
                ' GetAddParamsZoneAlarm returns seven Booleans or Nothing; with Nothing the dialog
                ' keeps its defaults.
                arrDigParams = dataIO_DB.GetAddParamsZoneAlarm(codeZone)

                '4. Читаем текущие настройки для зоны
                If Not arrDigParams Is Nothing Then

                    ' Elements map to the options in order: 0 delay in/out, 1 door, 2 alarm
                    ' button, 3 low alarm, 4 tail control, 5 autoset, 6 24-hour.
                    childExtraZoneAL.licenseDelayInOut.Checked = arrDigParams(0)
                    childExtraZoneAL.openDoor.Checked = arrDigParams(1)
                    ' Element 1 sets two opposite options: True checks openDoor, False checks
                    ' pauseOnExit.
                    childExtraZoneAL.pauseOnExit.Checked = Not arrDigParams(1)
                    childExtraZoneAL.alarmButton.Checked = arrDigParams(2)
                    childExtraZoneAL.lowAlarm.Checked = arrDigParams(3)
                    childExtraZoneAL.controlTailOff.Checked = arrDigParams(4)
                    childExtraZoneAL.autoset.Checked = arrDigParams(5)
                    childExtraZoneAL.chb24hour.Checked = arrDigParams(6)

                    ' Elements 0, 2 and 5 are tactics counted together; more than one set, or
                    ' elements 4 and 6 both set, is reported as conflicting.
                    Dim nTActivLay As Integer = 0
                    Dim arrSts() As Integer = {0, 2, 5}

                    For i As Integer = 0 To 2
                        If arrDigParams(arrSts(i)) Then nTActivLay += 1
                    Next

                    ' Example: elements 0 and 5 True gives nTActivLay = 2 and the warning; element
                    ' 2 alone gives 1 and no warning.
                    If nTActivLay > 1 Or (arrDigParams(4) And arrDigParams(6)) Then _
                            MsgBox("ВНИМАНИЕ!  Конфигурация по 'тактикам' (для охранной зоны) противоречива!" & _
                                    " Восстановлены заводские настройки, см. руководство. ", MsgBoxStyle.Critical, "Внимание!")

                End If

                'Заполнение полей форм расширенных свойств выбранной зоны
                EnableControlsNotForPointAccess(childExtraZoneAL, typeZone)

                'Заполнение дополнительных параметров зоны
                dataIO_DB.GetAddParamsZone(codeZone, smsZone, ctrlRele1, ctrlRele2, ctrlRele3)

                ' The bit for this row is masked and shifted down to 0 or 1. Example: ctrlRele1 =
                ' 5 (binary 101) and row 2 gives (5 And 4) >> 2 = 1, so the box is checked.
                childExtraZoneAL.chbRele1.Checked = (ctrlRele1 And (1 << nTZoneSelect)) >> nTZoneSelect
                childExtraZoneAL.chbRele2.Checked = (ctrlRele2 And (1 << nTZoneSelect)) >> nTZoneSelect
                childExtraZoneAL.chbRele3.Checked = (ctrlRele3 And (1 << nTZoneSelect)) >> nTZoneSelect

                childExtraZoneAL.valueSMS.Text = smsZone

                ' The row index goes into a shared PrjConstants field before the dialog opens, so
                ' it is already set while the dialog runs.
                PrjConstants.numZoneForExtrPar = tableZones.CurrentRow.Index

                ' This dialog is shown without an owner, unlike the device dialog.
                childExtraZoneAL.ShowDialog()

                If PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok Then
                    ' selectZones receives the device code from column 0 of the current device row
                    ' and the current zone row, and runs before the new values are written.
                    selectZones(False, CStr(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value), tableZones.CurrentRow.Index)

                    chgData = True

                    ' A zone with no stored alarm parameters gets them from the dialog.
                    If arrDigParams Is Nothing Then ReDim arrDigParams(6)
                    ' Reading back mirrors the fill: element 1 is rebuilt from Not pauseOnExit.
                    arrDigParams(0) = childExtraZoneAL.licenseDelayInOut.Checked
                    ' openDoor is not read back; the stored door flag follows only pauseOnExit.
                    arrDigParams(1) = Not childExtraZoneAL.pauseOnExit.Checked
                    arrDigParams(2) = childExtraZoneAL.alarmButton.Checked
                    arrDigParams(3) = childExtraZoneAL.lowAlarm.Checked
                    arrDigParams(4) = childExtraZoneAL.controlTailOff.Checked
                    arrDigParams(5) = childExtraZoneAL.autoset.Checked
                    arrDigParams(6) = childExtraZoneAL.chb24hour.Checked

                    ' The seven flags are written in the same order they were read.
                    dataIO_DB.UpdateAddParmsZoneAlarm(codeZone, arrDigParams)

                    'Обновление Доп параметров зоны:
                    smsZone = childExtraZoneAL.valueSMS.Text

                    'Сохраняем (обновляем) в файле и поле смс-текст и управляющие реле
                    saveSmsReleInZone(codeZone, smsZone, childExtraZoneAL.chbRele1.Checked, _
                      childExtraZoneAL.chbRele2.Checked, childExtraZoneAL.chbRele3.Checked)

                    'Обновляем представление в таблице
                    tableZones.Item(7, tableZones.CurrentRow.Index).Value = smsZone
                End If

                '--------------- ПОЖАРНАЯ ЗОНА ----------------------------------------------------------------------
            Case "Пож"

                ' Each fire zone click builds its own dialog, so no state from other zones carries
                ' over.
                Dim childExtraZoneFr As New extParmFireZon
                Dim pollFireVerif As Integer 'флаг "Проверять пож зону..." уст. в 0 или 1
                Dim autosetFire As Boolean = False 'значение парам. "Автовзвод" в таблице доп. полей зоны
                'значение параметра "Круглосуточно" в Таблице Доп.параметров зоны
                Dim is24hFire As Boolean = False
                Dim tailBigFire As Boolean = False
                ' patternPWZ is read from the database and later written back unchanged; the
                ' dialog does not edit it.
                Dim patternPWZ As Integer = 0

                ' Читаем текущие настройки из буферной таблицы БД
                if dataIO_DB.GetAddParamsZoneFire(codeZone, patternPWZ, is24hFire, autosetFire, tailBigFire) = 0 then

                    'Заполнение полей форм расширенных свойств выбранной зоны
                    childExtraZoneFr.chbAutoset.Checked = autosetFire
                    ' These boxes are set only when GetAddParamsZoneFire returns 0; otherwise they
                    ' keep the dialog defaults while the three locals stay False.
                    childExtraZoneFr.chb24hour.Checked = is24hFire
                    childExtraZoneFr.tailBigJobPower.Checked = tailBigFire
                End if
                ' The verification setting is read per device from column 0 of the current device
                ' row; a value above 0 means verification is on.
                pollFireVerif = dataIO_DB.GetPollFireZoneVerif(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value) '0-нет 1-да
                ' With verification on, autoset is always cleared and locked; the warning appears
                ' only if the stored autoset was True.
                If pollFireVerif > 0 Then

                    ' If reading the fire parameters failed, autosetFire is still False, so no
                    ' warning is shown.
                    If autosetFire Then _
                            MsgBox("ВНИМАНИЕ!  Конфигурация по 'тактикам' (для пожарной зоны) противоречива!" & _
                                    " Восстановлены заводские настройки, см. руководство. ", MsgBoxStyle.Critical, "Внимание!")

                    ' Clearing the box means a saved result under verification always stores
                    ' autoset as False.
                    childExtraZoneFr.chbAutoset.Checked = False
                    childExtraZoneFr.chbAutoset.Enabled = False
                    childExtraZoneFr.lbChbAutoset.Enabled = False

                Else
                    ' Without verification, autoset and its label are editable again.
                    childExtraZoneFr.chbAutoset.Enabled = True
                    childExtraZoneFr.lbChbAutoset.Enabled = True

                End If

                'Заполнение дополнительных параметров зоны

                dataIO_DB.GetAddParamsZone(codeZone, smsZone, ctrlRele1, ctrlRele2, ctrlRele3)

                ' Same per-row bit extraction as for the alarm zone: bit nTZoneSelect of each
                ' relay byte.
                childExtraZoneFr.chbRele1.Checked = (ctrlRele1 And (1 << nTZoneSelect)) >> nTZoneSelect
                childExtraZoneFr.chbRele2.Checked = (ctrlRele2 And (1 << nTZoneSelect)) >> nTZoneSelect
                childExtraZoneFr.chbRele3.Checked = (ctrlRele3 And (1 << nTZoneSelect)) >> nTZoneSelect

                childExtraZoneFr.valueSMS.Text = smsZone
                'если в разделе 2 и более пож. зон с круглосут. - то нельзя сделать пож. зону круглосуточной
                Dim numDivZone As Integer = 0

                ' Same 24-hour count as the alarm branch, but here only the 24-hour check box is
                ' disabled, not a whole panel.
                If tableZones.Item(5, tableZones.CurrentRow.Index).Value <> "-" Then

                    ' Column 5 carries the 1-based division number, so the division row is
                    ' numDivZone - 1.
                    numDivZone = tableZones.Item(5, tableZones.CurrentRow.Index).Value
                    sqlCount24h = "SELECT count(Зоны.Т_Круглосуточно) FROM Зоны WHERE Зоны.КодРаздела=" & CLng(tableDivisions.Item(0, numDivZone - 1).Value)
                    reader = dataIO_DB.MakeQuery(sqlCount24h)

                    count24hZones = 0
                    If reader.Read Then

                        count24hZones = reader.GetInt32(0)

                        ' With more than one counted zone the box keeps its loaded state but
                        ' cannot be changed.
                        If count24hZones > 1 Then childExtraZoneFr.chb24hour.Enabled = False

                    End If
                    reader.Close()

                End If

                ' Edits are taken only if the dialog sets endBttnPrsExtForm to the OK value.
                childExtraZoneFr.ShowDialog()

                If PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok Then

                    chgData = True

                    ' The locals are overwritten from the dialog so the update call gets the
                    ' edited values.
                    autosetFire = childExtraZoneFr.chbAutoset.Checked
                    is24hFire = childExtraZoneFr.chb24hour.Checked
                    tailBigFire = childExtraZoneFr.tailBigJobPower.Checked

                    ' Argument order here differs from the read call: autoset, 24-hour, tail, then
                    ' patternPWZ.
                    dataIO_DB.UpdateAddParmsZoneFire(codeZone, autosetFire, is24hFire, tailBigFire, patternPWZ)

                    'Обновление Доп параметров зоны:
                    smsZone = childExtraZoneFr.valueSMS.Text

                    'Сохраняем (обновляем) в файле смс-текст и управл реле
                    saveSmsReleInZone(codeZone, smsZone, childExtraZoneFr.chbRele1.Checked, _
                      childExtraZoneFr.chbRele2.Checked, childExtraZoneFr.chbRele3.Checked)

                    'Обновляем представление в таблице
                    tableZones.Item(7, tableZones.CurrentRow.Index).Value = smsZone
                End If

                '---------------------- ТЕХНОЛОГИЧЕСКАЯ ЗОНА ----------------------------------------------------
            Case "Тех"

                ' The technological zone has three flags of its own: 24-hour, VTS failure and
                ' fixed activity.
                Dim childExtraZoneT As New extParmTechnZon
                'Дополнительные характеристики
                Dim FixActive As Boolean = False
                Dim FailVTS As Boolean = False
                Dim T24hour As Boolean = False

                ' Читаем текущие настройки из буферной таблицы БД
                If dataIO_DB.GetAddParamsZoneTech(codeZone, T24hour, FailVTS, FixActive) = 0 Then

                    'Заполнение полей форм расширенных свойств выбранной зоны
                    childExtraZoneT.chb24hour.Checked = T24hour
                    ' Filled only when GetAddParamsZoneTech returns 0; otherwise the dialog
                    ' defaults stay.
                    childExtraZoneT.chbFailVTS.Checked = FailVTS
                    childExtraZoneT.fixActiv.Checked = FixActive
                End If

                'Заполнение дополнительных параметров зоны
                dataIO_DB.GetAddParamsZone(codeZone, smsZone, ctrlRele1, ctrlRele2, ctrlRele3)

                ' Relay boxes use the same bit of each relay byte chosen by the row number.
                childExtraZoneT.chbRele1.Checked = (ctrlRele1 And (1 << nTZoneSelect)) >> nTZoneSelect
                childExtraZoneT.chbRele2.Checked = (ctrlRele2 And (1 << nTZoneSelect)) >> nTZoneSelect
                childExtraZoneT.chbRele3.Checked = (ctrlRele3 And (1 << nTZoneSelect)) >> nTZoneSelect

                childExtraZoneT.valueSMS.Text = smsZone

                Dim numDivZone As Integer = 0
                'cчитывание кол-ва зон круглосуточн в таблице
                If tableZones.Item(5, tableZones.CurrentRow.Index).Value <> "-" Then
                    ' Converts the division number text to an Integer; its row numDivZone - 1
                    ' supplies the division code.
                    numDivZone = tableZones.Item(5, tableZones.CurrentRow.Index).Value
                    sqlCount24h = "SELECT count(Зоны.Т_Круглосуточно) FROM Зоны WHERE Зоны.КодРаздела=" & CLng(tableDivisions.Item(0, numDivZone - 1).Value)
                    reader = dataIO_DB.MakeQuery(sqlCount24h)
                    count24hZones = 0

                    'в случае 2-х и более круглосуточных зон в разделе запрещается круглосуточный режим
                    If reader.Read Then

                        count24hZones = reader.GetInt32(0)
                        ' More than one counted 24-hour zone in the division blocks changing this
                        ' zone's 24-hour box.
                        If count24hZones > 1 Then childExtraZoneT.chb24hour.Enabled = False

                    End If
                    reader.Close()
                End If
                'Заполнение полей отображения
                childExtraZoneT.ShowDialog()

                ' Only the OK button leads to saving; any other close keeps the stored values.
                If PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok Then

                    chgData = True 'если форма закрыта и выбрана кнопка ОК - то проводим сохранение
                    T24hour = childExtraZoneT.chb24hour.Checked
                    FailVTS = childExtraZoneT.chbFailVTS.Checked
                    FixActive = childExtraZoneT.fixActiv.Checked

                    ' Argument order matches the read call: 24-hour, VTS failure, fixed activity.
                    dataIO_DB.UpdateAddParmsZoneTech(codeZone, T24hour, FailVTS, FixActive)

                    smsZone = childExtraZoneT.valueSMS.Text

                    saveSmsReleInZone(codeZone, smsZone, childExtraZoneT.chbRele1.Checked, _
                      childExtraZoneT.chbRele2.Checked, childExtraZoneT.chbRele3.Checked)


                    ' Column 7 of the zones table shows the SMS text, so it is refreshed right
                    ' after saving.
                    tableZones.Item(7, tableZones.CurrentRow.Index).Value = smsZone

                End If

        End Select

        ' Column 4 is refreshed only when it is visible and OK was pressed in one of the three
        ' branches; AndAlso skips the rest when the column is hidden.
        If tableZones.Columns(4).Visible = True AndAlso (rdTypeZone <> "Неи" And chgData = True) Then

            ' Type and code are read again from the row, passing the row, its type text and its
            ' code.
            OutAddValuesInFieldParamtrs(nTZoneSelect, CStr(tableZones.Rows(nTZoneSelect).Cells(2).Value), _
                                      CUInt(tableZones.Rows(nTZoneSelect).Cells(0).Value))
        End If

    End Sub

    '########################################################################################################################
    '
    '   Д О П О Л Н И Т Е Л Ь Н А Я    Ф О Р М А    К Л Ю Ч Е Й
    '
    '########################################################################################################################
    '------------------------------------------------------------------------------------------------------------------
    '   Кнопка вызова дочерней таблицы - Ключей
    Private Sub btnKeysZone_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles btnKeysZone.Click

        Dim codeZone As Integer
        Dim arrKeysZone(,) As String
        Dim nTKeys As Integer

        ' With no zone type chosen, the keys dialog is not opened.
        If lastSelectTypeZone = typeZoneNotDefine Then Return

        ' The zone code is also stored in PrjConstants.codeZonePublic, where other code can read
        ' it while the keys dialog is open.
        codeZone = tableZones.Item(0, tableZones.CurrentRow.Index).Value
        PrjConstants.codeZonePublic = codeZone

        ' The key query depends on the zone kind: alarm zones use sSelAlarmKeysZone and
        ' access-point zones use sSelKeysZone.
        If lastSelectTypeZone = alarmZone Then

            arrKeysZone = dataIO_DB.GetAllKeysZone(PrjConstants.sSelAlarmKeysZone, codeZone)

        ElseIf lastSelectTypeZone = alarmPAZone Then

            arrKeysZone = dataIO_DB.GetAllKeysZone(PrjConstants.sSelKeysZone, codeZone)

        Else
            ' Other zone kinds return before the keys dialog is created.
            Return
        End If

        ' A fresh Keys form is assigned on each click, so its key table starts empty.
        childKeys = New Keys 'самостоятельное объявление формы в программе

        'Если выбрана 1ая строка таблицы Зон и зона называется Точка доступа
        '   то делаем видимым "Тип Ключа"
        If tableZones.Item(2, 0).Value = "Охранная - Точка доступа" Then
            ' The key-type group is shown only when the access point zone (row 0) is also the
            ' selected row.
            If tableZones.CurrentRow.Index = 0 Then childKeys.grpTypeKey.Visible = True
        End If

        ' Control keys and access keys are numbered separately in column 1.
        Dim numAccessKey As Integer = 0
        Dim numControlKey As Integer = 0

        If Not arrKeysZone Is Nothing Then

            ' The second dimension of arrKeysZone runs over keys and the first over fields, so
            ' UBound(…, 2) gives the last key index.
            For nTKeys = 0 To UBound(arrKeysZone, 2)
                childKeys.keysZone.Rows.Add()

                ' Column 1 is skipped here and filled below with the per-kind number.
                childKeys.keysZone.Item(0, nTKeys).Value = arrKeysZone(0, nTKeys)

                childKeys.keysZone.Item(2, nTKeys).Value = arrKeysZone(2, nTKeys)
                childKeys.keysZone.Item(3, nTKeys).Value = arrKeysZone(3, nTKeys)

                ' Field 4 equal to 0 marks a control key; any other value marks an access key.
                ' Example: kinds 0, 1, 0 give numbers 1, 1, 2.
                If arrKeysZone(4, nTKeys) = 0 Then
                    childKeys.keysZone.Item(4, nTKeys).Value = "Управления"
                    numControlKey += 1
                    childKeys.keysZone.Item(1, nTKeys).Value = numControlKey
                Else
                    childKeys.keysZone.Item(4, nTKeys).Value = "Точка Доступа"
                    numAccessKey += 1
                    childKeys.keysZone.Item(1, nTKeys).Value = numAccessKey
                End If

                childKeys.keysZone.Item(5, nTKeys).Value = arrKeysZone(5, nTKeys)
                childKeys.keysZone.Item(6, nTKeys).Value = arrKeysZone(6, nTKeys)


            Next

        End If

        ' The keys dialog receives the device code from column 0 of the current device row.
        childKeys.codeDev = tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value

        ' The table is rebuilt from the dialog after it closes, whatever button closed it.
        childKeys.ShowDialog()

        ' The zone's key column is rebuilt from the rows left in the dialog's key table.
        Dim rowKey As Integer = childKeys.keysZone.RowCount
        Dim strKeys As String = ""
        'Переносим полученные значения в Таблицу
        If rowKey = 0 Then
            ' No keys shows "-", matching the empty marker used elsewhere in the zone table.
            tableZones.Item(6, tableZones.CurrentRow.Index).Value = "-"

        Else
            ' Column 2 of each key row is appended with a comma after it. Example: keys 12 and 15
            ' give "12,15,".
            For nTKeys = 0 To (rowKey - 1)
                strKeys += childKeys.keysZone.Item(2, nTKeys).Value & ","
            Next

            ' The joined list replaces the key cell (column 6) of the current zone row.
            tableZones.Item(6, tableZones.CurrentRow.Index).Value = strKeys
        End If

    End Sub

End Class
