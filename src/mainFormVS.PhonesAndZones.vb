Partial Public Class mainFormVS
    Inherits System.Windows.Forms.Form

    ' количество заполненных телефонных номеров вневедомственной охраны в таблице "Телефонные вызовы"
    'остается сообщение о том, что ни один номер не выделен для Взвневедомственной охраны -0, 
    ' пустая строка - все в порядке , один номер назначен на вневед. охрану.

#Region " ТАБЛИЦА ПРИБОРОВ " ' ======================================================
#Region " СМЕНА ПАРАМЕТРОВ ТЕЛЕФОННОГО УСТРОЙСТВА ПЦН " ' =================================
    Private Sub btnChgTelDev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChgTelDev.Click
        Dim currColumn As Int32
        Dim cnt As Integer = 0
        Dim listNumZoneForTelepfCall() As String
        Dim i As Integer

        ' Marks the calls table as being edited.
        isExitEditRowT = True

        panelMoveTelCall.Enabled = False  ' блокируются кнопки перемещ больше/меньше номеров телефонов
        btnCancelTelDev.Enabled = True
        btnOkTelDev.Enabled = True
        btnChgTelDev.Enabled = False
        btnDelTelDev.Enabled = False
        EnabledOtherTableBtn(tablTelCalls, False) ' отключаем возможность изменять другие таблицы - не <телеф. вызовы>
        ' каждого прибора
        Me.tableTel_GrpEvents.CurrentCell = Me.tableTel_GrpEvents(Me.tableTel_GrpEvents.CurrentCell.ColumnIndex, Me.tableTel_GrpEvents.CurrentRow.Index)
        currColumn = Me.tableTel_GrpEvents.CurrentCell.ColumnIndex
        Me.tableTel_GrpEvents.BeginEdit(True)

        ' The row's values are copied before editing so they are available if the change is
        ' abandoned.
        recTablTelCalls.numTel = CStr(Me.tableTel_GrpEvents(2, Me.tableTel_GrpEvents.CurrentRow.Index).Value)

        ' Bound 7 gives eight elements, one per event group.
        ReDim recTablTelCalls.group(7)
        For i = 0 To 7
            ' CChar keeps only the first character of each group cell.
            recTablTelCalls.group(i) = CChar(Me.tableTel_GrpEvents(indGrTelCall(i), Me.tableTel_GrpEvents.CurrentRow.Index).Value)
        Next
        recTablTelCalls.prolongTCall = CBool(Me.tableTel_GrpEvents(11, Me.tableTel_GrpEvents.CurrentRow.Index).Value)
        recTablTelCalls.abonent = CStr(Me.tableTel_GrpEvents(13, Me.tableTel_GrpEvents.CurrentRow.Index).Value)
        recTablTelCalls.numZone = CStr(Me.tableTel_GrpEvents(12, Me.tableTel_GrpEvents.CurrentRow.Index).Value)

        Me.tableTel_GrpEvents.ReadOnly = False ' делаем не только чтением
        ' The record ID column stays read-only even while the rest of the row is editable.
        Me.tableTel_GrpEvents.Columns(1).ReadOnly = True ' только колонка признака "Ид Записи" - только чтение

        ' The current cell moves to column 2 while the combo columns change style, and it is moved
        ' back afterwards.
        Me.tableTel_GrpEvents.CurrentCell = Me.tableTel_GrpEvents(2, Me.tableTel_GrpEvents.CurrentRow.Index)
        changeStyleDGCombColmn(DataGridViewComboBoxDisplayStyle.ComboBox, FlatStyle.Popup)

        cnt = Me.tableZones.RowCount
        ' Bound cnt gives cnt + 1 entries: "-" for no zone, then 1 to cnt. For example, 8 zones
        ' give "-", "1" … "8".
        ReDim listNumZoneForTelepfCall(cnt)
        listNumZoneForTelepfCall(0) = "-"
        For i = 1 To cnt
            listNumZoneForTelepfCall(i) = CStr(i)

        Next

        Call ListNumZoneForTelephCall(tableTel_GrpEvents.CurrentRow.Index, listNumZoneForTelepfCall)

        Me.tableTel_GrpEvents.CurrentCell = Me.tableTel_GrpEvents(currColumn, Me.tableTel_GrpEvents.CurrentRow.Index)

        ' Setting CurrentCell ends the edit begun earlier, so editing is started again.
        tableTel_GrpEvents.BeginEdit(True)

    End Sub
    ' =====================================================================
    Public Function FindNumStrTelephona(ByVal tableTeleph As DataGridView, ByVal IDTeleph As Integer) As Integer
        ' -111 means the ID was not found or the table is empty. Otherwise this is the index of
        ' the first row whose column 0 equals the ID.
        Dim i As Integer

        If tableTeleph.RowCount > 0 Then
            For i = 0 To tableTeleph.RowCount - 1
                If tableTeleph.Item(0, i).Value = IDTeleph Then
                    Return i
                End If
            Next
        End If

        Return -111
    End Function
    ' ===================================================================================
    Private Sub btnExtraDev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExtraDev.Click
        Dim extraParamDeviceForm As New extraParmTelCallDev
        Dim numDevice As Integer
        Dim isInputRing As Boolean = False
        Dim repeatRing As Integer = 0
        Dim addParams() As String
        Dim passwd As String = ""
        Dim strTelphon1 As String
        Dim strTelphon2 As String
        Dim ussdDeviceField As String = ""
        Dim transMints As Integer = 0
        Dim telForPult As String(,)
        Dim currType As String = ""
        Dim numTypeDev As Integer = 0
        Dim isMitavik50GSM As Boolean = False  ' флаг, что это пульт Teldetor-50 GSM - 
        Dim cntTelForPult As Integer = 0   ' количество телефонов
        Dim idsTelForPult(-1) As Integer
        Dim idTel As Integer
        Dim nStrFind As Integer  ' номер строки таблицы телефоны и группы
        ' numPhoneOfPult is a field and counts afresh for each opening of the dialog.
        numPhoneOfPult = 0  ' количество заполненных телеф
        Dim iTel As Integer

        numDevice = Me.tableAllDevices(0, nTDevSelect).Value
        addParams = dataIO_DB.GetTelCallParamsOfDev(numDevice)
        If addParams IsNot Nothing Then
            extraParamDeviceForm.yesInputRing.Checked = CBool(addParams(0))
            ' Round-trips through CInt so the text shows a plain number, for example "03" becomes
            ' "3".
            extraParamDeviceForm.valueRepeatRings.Text = CStr(CInt(addParams(1)))
            extraParamDeviceForm.valuePassword.Text = addParams(2)
            extraParamDeviceForm.valueRepeatPasswd.Text = addParams(2)
            PrjConstants.passwordDeviceInDB = addParams(2)
            extraParamDeviceForm.uSSD.Text = addParams(4)
        End If

        currType = CStr(Me.tableAllDevices(2, Me.tableAllDevices.SelectedRows(0).Index).Value)
        extraParamDeviceForm.valueTransMints.Value = 0
        Call dataIO_DB.ConvTypeDeviceTextToDig(currType, numTypeDev)
        ' Only device types 4 to 6 have the second transmission group and the transmission-minutes
        ' value.
        If numTypeDev > 3 And numTypeDev < 7 Then
            extraParamDeviceForm.grpTransmission2.Enabled = True
            If addParams IsNot Nothing Then extraParamDeviceForm.valueTransMints.Value = CDec(addParams(3))
        Else
            extraParamDeviceForm.grpTransmission2.Enabled = False
        End If

        telForPult = dataIO_DB.GetTelForPult(numDevice, cntTelForPult)


        ' Loads up to two station numbers, and their record IDs go into idsTelForPult.
        If cntTelForPult > 0 Then
            numPhoneOfPult = numPhoneOfPult + 1
            extraParamDeviceForm.telForPult1.Text = telForPult(0, 1)
            ' ReDim Preserve with the current length grows the array by one. idsTelForPult starts
            ' empty, declared with bound -1.
            ReDim Preserve idsTelForPult(idsTelForPult.Length)
            idsTelForPult(idsTelForPult.Length - 1) = CInt(telForPult(0, 0))
            If cntTelForPult = 2 Then
                extraParamDeviceForm.telForPult2.Text = telForPult(1, 1)
                numPhoneOfPult = numPhoneOfPult + 1
                ReDim Preserve idsTelForPult(idsTelForPult.Length)
                idsTelForPult(idsTelForPult.Length - 1) = CInt(telForPult(1, 0))

            End If

        End If

        Dim strToAll As String
        Dim steps As Integer

        ' 0 means no problem to report. It is set to 1 when only one station number can be linked
        ' and to 2 when none can.
        typeMessage = freeTel

        If numTypeDev > 3 And numTypeDev < 7 Then
            ' работаем  только  приборами серии Mitavik2

            If numPhoneOfPult < 2 Then
                ' незаполнен хотя бы один номер телефона. Т.е. можно выделить 1 или 2 номера в звольн таблице
                For steps = 0 To tableTel_GrpEvents.RowCount - 1
                    strToAll = Trim(CStr(tableTel_GrpEvents(2, steps).Value))
                    If strToAll = "" OrElse strToAll = "-" Then
                        ReDim Preserve idsTelForPult(idsTelForPult.Length)
                        idsTelForPult(idsTelForPult.Length - 1) = CInt(tableTel_GrpEvents(0, steps).Value)
                        ' Stores the claimed row's ID in the same slot an existing station number
                        ' would use, so the save branch below treats both alike.
                        telForPult(numPhoneOfPult, 0) = CStr(idsTelForPult(idsTelForPult.Length - 1))
                        numPhoneOfPult = numPhoneOfPult + 1
                        If idsTelForPult.Length = 2 Then
                            Exit For

                        End If

                    End If

                Next

                ' Still 0 after the scan means no existing station number and no free row, so the
                ' phone fields are hidden.
                If numPhoneOfPult = 0 Then
                    ' Разоравались с подключением пультов к таблице "ТелВызовы" - все номера телефонов заняты
                    ' таблица не будет увеличиваться в количестве строк  (новые номера )
                    typeMessage = notTelForPult
                    extraParamDeviceForm.Panel1.Visible = False  ' прячем все элременты - "телефон 1, телефон2, галка "TeldeTor-50 GSM

                ElseIf numPhoneOfPult = 1 Then
                    ' осталось подключить 1-й номер для пульта
                    ' при этом второй номер задать нельзя - прячем его из окна редактирования доп параметров
                    extraParamDeviceForm.telForPult2.Visible = False
                    typeMessage = onlyOneTelForPult

                End If


            End If
        Else
            ' для БР4 - недоступен ввод и редактирование персональных номеров вневедомственной охраны
            extraParamDeviceForm.messageWarning.Visible = False
            extraParamDeviceForm.Panel1.Visible = False  ' прячем все элременты - "телефон 1, телефон2, галка "TeldeTor-50 GSM

        End If


        ' cntTelForPult is reused from here on to count the station numbers actually linked on save
        ' (0, 1 or 2).
        cntTelForPult = 0

        ' Cleared before the dialog opens so a value left from an earlier dialog cannot be taken
        ' for a press of "Записать" (2).
        PrjConstants.endBttnPrsExtForm = -1
        extraParamDeviceForm.ShowDialog()
        If PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok Then  '  только при нажатии кнопки "Записать"
            isInputRing = extraParamDeviceForm.yesInputRing.Checked
            repeatRing = CInt(extraParamDeviceForm.valueRepeatRings.Text)
            passwd = extraParamDeviceForm.valueRepeatPasswd.Text
            ussdDeviceField = extraParamDeviceForm.uSSD.Text
            transMints = extraParamDeviceForm.valueTransMints.Value
            Call dataIO_DB.UpdateTelCallParamsOfDev(numDevice, isInputRing, repeatRing, passwd, transMints, ussdDeviceField)
            ' пишем в базу максимальное количество попыток и пауз  в случае пропадания связи с прибором
            strTelphon1 = extraParamDeviceForm.telForPult1.Text
            strTelphon2 = extraParamDeviceForm.telForPult2.Text
            isMitavik50GSM = extraParamDeviceForm.isMitavik50GSM.Checked

            If isMitavik50GSM = True Then
                ' отработка подключения номеров для пульта Вставка в случае, если меняется тип пульта с Лин на Вставка 
                idTel = idsTelForPult(0)
                If Trim(strTelphon1) = "" Then
                    ' если пустая строка, то удаляем этот телефон и требуем выбрать его в таблице
                    Call dataIO_DB.UpdateTelephForPult(idTel, "", False)
                Else
                    Call dataIO_DB.UpdateTelephForPult(idTel, strTelphon1, True)
                    cntTelForPult = 1
                End If
                ' номер 2
                If telForPult(1, 0) <> 0 Then
                    ' The second number is written only when its text is not blank and two row IDs
                    ' were collected.
                    If Trim(strTelphon2) <> "" And idsTelForPult.Length = 2 Then
                        ' сейчас выделяем номер для подключения в таблицу Вызовы
                        idTel = idsTelForPult(1)
                        Call dataIO_DB.UpdateTelephForPult(idTel, strTelphon2, True)
                        cntTelForPult = 2
                    End If
                    If Trim(strTelphon2) = "" And tableTel_GrpEvents.RowCount = 8 Then
                        idTel = idsTelForPult(1)
                        Call dataIO_DB.UpdNotLinkTelphPult(numDevice, telForPult(1, 0))

                    End If
                End If
            Else
                ' лин2 или Уфоборн - удаляем из таблицы Вызовы номера телефонов
                Call dataIO_DB.UpdNotLinkTelphPult(numDevice, telForPult(0, 0))
                Call dataIO_DB.UpdNotLinkTelphPult(numDevice, telForPult(1, 0))
            End If


            ' после  удаления и добавдения новых
            steps = 0

            ' Forecasts the row count after the station numbers are linked: the current rows plus
            ' the 0 to 2 numbers just saved.
            steps = Me.tableTel_GrpEvents.RowCount + cntTelForPult  'прогнозируемое количество строк-номеров, 
            ' для проверки возможности увеличения количества строк таблицы при увеличении количества 
            ' строк в таблице Телеф вызовов при полном заполнении табл Все приборы

            If steps > 10 Then
                ' можно все телефоны для пультов удалить из таблицы Тел вызовы
                For iTel = cntTelForPult To 1 Step -1
                    nStrFind = 0
                    ' Each lookup is by record ID, not by position, so removing one row does not
                    ' misdirect the next search.
                    nStrFind = FindNumStrTelephona(Me.tableTel_GrpEvents, idsTelForPult(iTel - 1))
                    If nStrFind >= 0 Then
                        Me.tableTel_GrpEvents.Rows.RemoveAt(nStrFind)
                    End If

                Next

            Else
                ' At 10 rows or fewer, the grid is reloaded for the device rather than trimmed by
                ' hand.
                selectTelCalls(numDevice)
            End If

            Call ReSizeTable(True)
        End If

    End Sub
    ' ==================================================================================
    Private Sub btnDelTelDev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelTelDev.Click
        Dim emptyPhone As String = ""
        Dim idTel As Integer
        Dim orderTel As Integer
        Dim abonent As String = ""
        Dim numZone As String = ""

        Dim groupNull(7) As Char
        Dim isProlong As Boolean = False
        Dim i, j As Integer


        Dim messInform As MsgBoxResult
        messInform = MsgBox("ВНИМАНИЕ!  При удалении записи, данные: 'номер телефона', 'группы событий' и признак 'продолжать дозвон' будут удалены из базы и восстановить их будет невозможно!     Продолжить удаление записи?", vbQuestion + vbOKCancel, "Внимание!")
        If messInform = vbCancel Then
            Exit Sub

        End If

        ' The row is blanked, not deleted. Its record IDs in columns 0 and 1 are kept and only the
        ' data fields are reset.
        idTel = Me.tableTel_GrpEvents(0, Me.tableTel_GrpEvents.CurrentRow.Index).Value  ' меняем только номер телефона в соот строке ТелВызовы, Гр событий не меняется, хотя
        ' устройство отключается от выбора
        ' при этом у устр. меняется признак подключения правильной линии
        orderTel = Me.tableTel_GrpEvents(1, Me.tableTel_GrpEvents.CurrentRow.Index).Value
        emptyPhone = "-"
        For i = 0 To 7
            groupNull(i) = "-"c
        Next
        isProlong = False
        abonent = " "
        numZone = "0"

        ' The database is written first, and the grid is then set to match it.
        Call dataIO_DB.UpdateTelCallsToDB(idTel, orderTel, emptyPhone, emptyPhone, groupNull, isProlong, abonent, numZone)

        ' обновление грида после обновления данных в БД
        Me.tableTel_GrpEvents(2, Me.tableTel_GrpEvents.CurrentRow.Index).Value = "-"
        ' Columns 3 to 10 hold the eight event-group marks, 11 the keep-dialing flag, 12 the zone
        ' and 13 the subscriber.
        For j = 3 To 10

            Me.tableTel_GrpEvents(j, Me.tableTel_GrpEvents.CurrentRow.Index).Value = "-"

        Next
        Me.tableTel_GrpEvents(11, Me.tableTel_GrpEvents.CurrentRow.Index).Value = CBool(0)
        Me.tableTel_GrpEvents(13, Me.tableTel_GrpEvents.CurrentRow.Index).Value = ""
        Me.tableTel_GrpEvents(12, Me.tableTel_GrpEvents.CurrentRow.Index).Value = "-"


    End Sub
    ' ==================================================================================
    Private Sub btnDelAllTelDev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelAllTelDev.Click
        Dim groupNull(7) As Char
        Dim i As Integer

        If MsgBox("ВНИМАНИЕ!  При удалении всех записей, данные: 'номер телефона', 'группы событий' и признак 'продолжать дозвон' всех телефонов прибора будут удалены из базы и восстановить их будет невозможно!     Продолжить удаление записей?", vbQuestion + vbOKCancel, "Внимание!") = vbCancel Then
            Exit Sub
        End If
        For i = 0 To 7
            groupNull(i) = "-"c
        Next
        ' Every row is emptied as btnDelTelDev empties one, then the grid is read back.
        For i = 0 To Me.tableTel_GrpEvents.RowCount - 1
            Call dataIO_DB.UpdateTelCallsToDB(Me.tableTel_GrpEvents(0, i).Value, Me.tableTel_GrpEvents(1, i).Value, "-", "-", groupNull, False, " ", "0")
        Next
        Call selectTelCalls(CStr(Me.tableAllDevices(0, Me.tableAllDevices.CurrentRow.Index).Value))
    End Sub
    ' Mono's check box cell draws only a Boolean, where .NET also shows the text "True" checked.
    Private Sub tableTel_GrpEvents_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles tableTel_GrpEvents.CellValueChanged
        Dim cell As DataGridViewCell = tableTel_GrpEvents(e.ColumnIndex, e.RowIndex)
        If TypeOf cell Is DataGridViewCheckBoxCell AndAlso TypeOf cell.Value Is String Then cell.Value = CBool(cell.Value)
    End Sub
    ' ===================================================================================
    Private Function IsChangeTypeDev(ByVal numTailNewDev As UInt32, ByVal numTailOldDev As UInt32) As Boolean
        ' сюда входят номер хвоста старого прибора и нового
        Dim currRowZone As Int32
        Dim currRowDiv As Int32
        Dim messInform As MsgBoxResult

        IsChangeTypeDev = False

        ' Only a move to fewer loops needs confirmation, because only then are rows dropped.
        If numTailOldDev > numTailNewDev Then
            messInform = MsgBox("ВНИМАНИЕ!  При смене типа прибора, на меньшее число шлейфов, часть его параметров будут удалены из базы и восстановить их будет невозможно!     Продолжить смену типа прибора?", vbQuestion + vbOKCancel, "Внимание!")

            If messInform = vbCancel Then
                Return IsChangeTypeDev


            End If


            ' Removes zone rows from the end down to the new loop count. For example, 8 rows with
            ' a new count of 4 removes rows 8, 7, 6 and 5. Working from the end keeps the
            ' remaining indexes valid.
            For currRowZone = Me.tableZones.RowCount To numTailNewDev + 1 Step -1

                Me.tableZones.Rows.Remove(Me.tableZones.Rows(currRowZone - 1))
            Next

            ' Divisions are removed from row 4 downward above the new count. A count of 2 removes
            ' rows 4 and 3, and a count of 4 or more removes none.
            For currRowDiv = 4 To numTailNewDev + 1 Step (-1)
                Me.tableDivisions.Rows.Remove(Me.tableDivisions.Rows(currRowDiv - 1))
            Next

        End If

        ' Returns False only when the user cancels. Growing or keeping the loop count returns
        ' True.
        IsChangeTypeDev = True

    End Function

#End Region ' СМЕНА ПАРАМЕТРОВ ТЕЛЕФОННОГО УСТРОЙСТВА ПЦН

#Region " ТАБЛИЦА ЗОНЫ "  ' ==========================================================


    Private Sub ChngListDivForChngTypeZone()
        Dim typeZoneText As String = ""
        Dim numTypeZone As Integer = 0
        Dim listDivForZone() As String
        Dim nTZoneInTable As Integer   ' номер строки в таблице <Зоны>

        ' Acts only in zone edit mode, when the New/Change button is disabled and the zones panel
        ' is enabled.
        If Me.btnNewChgZone.Enabled = False And Me.SplitVtlDivisionZones.Panel2.Enabled = True Then
            ' редактируется таблица зона - не таблицы приборов, контактов, групп. и пр.

            If Me.tableZones.CurrentRow Is Nothing Then
                nTZoneInTable = 0
            Else
                nTZoneInTable = Me.tableZones.CurrentRow.Index
            End If

            typeZoneText = Me.tableZones(2, nTZoneInTable).Value
            numTypeZone = dataIO_DB.ConvTypeZoneTextToDig(typeZoneText)
            ' CellValueChanged fires for every column, so the division list is rebuilt only when
            ' the type text really changed. Rebuilding on every edit would needlessly refill the
            ' list.
            If typeZoneText <> previousValueTypeZone Then

                listDivForZone = GetListNumDivForZone(numTypeZone)

                Call ListNumDivsZone(Me.tableZones.CurrentRow.Index, listDivForZone)

            End If
            previousValueTypeZone = typeZoneText
        End If
    End Sub
    ' =======================================================================================
    ' - события, связанные с отображением видимых строк в таблице Зоны=========================================
    Private Sub tableZones_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles tableZones.DataError

    End Sub
    Private Sub tableZones_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles tableZones.CellValueChanged
        Call ChngListDivForChngTypeZone()
    End Sub

    ' ====================================================================================================
    Private Sub tableZones_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles tableZones.RowValidating
        If Me.btnNewChgZone.Enabled = False And Me.SplitVtlDivisionZones.Panel2.Enabled = True Then
            ' While isExitEditRowZ is True, the user cannot leave the row being edited. Cancel
            ' clears it.
            e.Cancel = isExitEditRowZ
        End If
    End Sub
    ' ====================================================================================================
    Private Sub btnCancelZone_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCancelZone.MouseDown
        If Me.btnNewChgZone.Enabled = False Then
            ' не можем  сод-м этой таблицы не меняли, а нажали кн отмена

            Me.btnCancelZone.Enabled = False
            Me.btnOkZone.Enabled = False
            Me.btnNewChgZone.Enabled = True

            ' шлейф <Вход>
            Me.tableZones(2, Me.tableZones.CurrentRow.Index).Value = recTabZones(0)
            Me.tableZones(3, Me.tableZones.CurrentRow.Index).Value = recTabZones(1)
            ' признак видимости шлейфа в сист-е
            Me.tableZones(7, Me.tableZones.CurrentRow.Index).Value = recTabZones(3)
            Me.tableZones.ReadOnly = True


            Call EnabledOtherTableBtn(tablZones, True)
            isExitEditRowZ = False  ' выходим из режима редактирования ячейки в таблице Зоны - происходит отмена редак записи

            Call CalcTypeZone()


        End If

    End Sub
    ' =====================================================================================
    Private Sub EnabledBtnKeyExtra(ByVal typeZone As String)  ' входит строка с названием типа шлейфа
        ' Matches any zone type whose name begins with the 8 letters "Охранная".
        If Mid(Trim(typeZone), 1, 8) = "Охранная" Then
            Call CalcTypeZone()
        End If


    End Sub
    ' =======================================================================================

#Region "    --- Функции для прибора с маскированием ---"
    Private Sub saveChangeMaskInPART()  ' задание частичной маски в массиве  PART
        ' т.е. если маска не задана, то номер сработавшего ключа будет 4
        ' если задана, то номер сработавшего ключа будет со маки, т.е.
        ' если ключ в маске и  сработал ключд с номером 4, то сработал ключ №2 по нумерации массива PART
        Dim cmdText As String
        Dim codeDev As Integer
        Dim arrCodeZone() As Integer
        Dim arrNumZone() As Integer
        Dim readerDB As OleDb.OleDbDataReader         ' datareader чтения данных из базы
        Dim i, iZone, iTyZone As Integer
        Dim tempMaskZones, numBitKey As UInt32

        codeDev = CInt(Me.tableAllDevices(0, Me.tableAllDevices.CurrentRow.Index).Value)

        ReDim arrCodeZone(-1)
        ReDim arrNumZone(-1)
        tempMaskZones = 0UI


        ' делаем запрос в базу <Ключи> о номерах зон, к которым подключены ключи для ПАРТ, дневным  
        cmdText = "SELECT Ключи.КодЗоны FROM Ключи WHERE (Ключи.ТипКлюча = 0) AND (Ключи.КодЗоны in " & _
        "(select Зоны.КодЗоны from Зоны where Зоны.КодПрибора = " & CStr(codeDev) & " ) " & _
             ")" & " GROUP BY Ключи.КодЗоны"
        readerDB = dataIO_DB.MakeQuery(cmdText)
        While readerDB.Read() = True

            ReDim Preserve arrCodeZone(arrCodeZone.Length)
            arrCodeZone(arrCodeZone.Length - 1) = readerDB.GetInt32(0)

        End While

        ' With no type-0 keys on this device, TYPES is left unchanged.
        If arrCodeZone.Length = 0 Then
            Exit Sub
        End If
        ' делаем запрос в базу <Зоны> о номерах зон из запрса <Ключи> (типкл=0- доброволь)
        For iZone = 0 To arrCodeZone.Length - 1
            cmdText = "SELECT Зоны.ПорядковыйНомер FROM Зоны where Зоны.КодЗоны = " & (CStr(arrCodeZone(iZone)))
            readerDB = dataIO_DB.MakeQuery(cmdText)
            While readerDB.Read() = True
                ReDim Preserve arrNumZone(arrNumZone.Length)
                arrNumZone(arrNumZone.Length - 1) = readerDB.GetInt32(0)
            End While


        Next

        '   наложение в массив PART(0-3) масок из запрса <Зоны>   -  Ключи : 
        ' --Begin Назначение для шлейфов с ключами доброволец маски из PART c маскированием-

        If (configDataDevice.sectionPK.PART(0) Or _
             configDataDevice.sectionPK.PART(1) Or _
             configDataDevice.sectionPK.PART(2) Or _
             configDataDevice.sectionPK.PART(3)) <> 0 Then
            ' изменение шлейфов со значениями PART вместо нулевых
            ' 1. Задание массива масок
            numBitKey = 0UI
            For i = 0 To arrNumZone.Length - 1

                For iTyZone = 0 To 3
                    ' Zone numbers start at 1, so zone n maps to bit n-1. For example, zone 1
                    ' gives 1 and zone 3 gives 4.
                    numBitKey = CUInt(1 << (arrNumZone(i) - 1))
                    ' If the zone's bit lies inside PART(k), the whole PART(k) mask is merged, so
                    ' every zone sharing that part gets type 6 as well. For example, PART(0) =
                    ' &H0C and a key on zone 3 sets zones 3 and 4. Otherwise only the zone's own
                    ' bit is added.
                    If (configDataDevice.sectionPK.PART(iTyZone) And numBitKey) <> 0 Then

                        tempMaskZones = tempMaskZones Or _
                         configDataDevice.sectionPK.PART(iTyZone)
                    Else

                        tempMaskZones = tempMaskZones Or _
                               numBitKey
                    End If
                Next
            Next
        Else
            ' изменение шлейфов для PART, равные нулю при отсутствии маски
            ' 1. Задание массива масок

            For i = 0 To arrNumZone.Length - 1

                tempMaskZones = tempMaskZones + (1 << (arrNumZone(i) - 1))
            Next
        End If

        ' 2. Настройка шлейфов
        For iTyZone = 0 To 7
            ' Only bits 0 to 7 are looked at, so only zones 1 to 8 can be switched to type 6 here.
            If (tempMaskZones And (1 << iTyZone)) <> 0 Then
                configDataDevice.sectionPK.TYPES(iTyZone) = 6

            End If
        Next


    End Sub


#End Region ' --- Функции для прибора с маскированием ---
#End Region ' ТАБЛИЦА ЗОНЫ
#End Region ' =============================================================================================



End Class
