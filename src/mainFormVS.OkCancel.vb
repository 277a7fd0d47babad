' Event handlers for the OK and Cancel buttons that end editing in four grids of the form:
' devices, zones, partitions and phone numbers. Each handler either restores the grid row from a
' copy saved when editing began (recTablDevices_, recTabZones, recTablDivis, recTablTelCalls) or
' checks the edited row and writes the changes through dataIO_DB. A confirmed zone edit then goes
' on to rewrite the device's partition bit masks and, after a type change, its relay masks. Each
' path re-enables the Change/Delete buttons, sets the grid back to read-only and clears the
' matching isExitEditRow flag that the RowValidating handlers use to keep the cursor on a row
' being edited.
Imports System.Data.OleDb

Partial Public Class mainFormVS
    Inherits System.Windows.Forms.Form

    Private Sub btnOkZone_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOkZone.MouseDown
        Dim codeDev As Object
        Dim newNumDivReset As Integer, codeTypeZone As UInteger
        Dim codeDiv As UInteger
        Dim numRowZone As Integer

        ' Key of the selected device (column 0); it is used to read and write its partitions and
        ' relays.
        codeDev = tableAllDevices(0, tableAllDevices.CurrentRow.Index).Value
        'Preparation executed query
        Dim type_zone As String = 4
        Dim query As String = ""
        Dim reader As OleDbDataReader
        ' Row index of the zone; UpdatePartZone and ResetZoneOfNewType use it as the zone's bit
        ' number in the masks.
        numRowZone = tableZones.CurrentRow.Index
        ' A disabled New/Change button means a zone row is being edited, so only then is the row
        ' checked and saved.
        If Not btnNewChgZone.Enabled Then
            newNumDivReset = 0
            Dim indSel As Integer = 0
            Dim codeZone As UInteger

            Dim forbiddenChars(0) As String
            forbiddenChars(0) = "'"
            Dim oldNumDiv As Integer = 0

            Dim sql As String = ""
            ' Column 5 holds the zone's partition number, or "-" for none. A partition accepts
            ' only zones with the same 'Круглосуточно' flag, so the zone's flag is compared with
            ' that of the first zone the partition query returns. If the partition has no zones,
            ' nothing is compared.
            If tableZones(5, tableZones.CurrentRow.Index).Value <> "-" Then
                oldNumDiv = tableZones(5, tableZones.CurrentRow.Index).Value
                ' Partition numbers are 1-based, so partition 2 takes its code from tableDivisions
                ' row 1.
                sql = "SELECT Зоны.Т_Круглосуточно FROM Зоны WHERE Зоны.КодРаздела=" & tableDivisions(0, oldNumDiv - 1).Value
                reader = dataIO_DB.MakeQuery(sql)
                Dim oldFullDay, newFullDay As Boolean
                If reader.Read Then
                    oldFullDay = reader.GetBoolean(0)
                    sql = "Select  Зоны.Т_Круглосуточно FROM Зоны WHERE Зоны.КодЗоны=" & tableZones(0, tableZones.CurrentRow.Index).Value
                    reader = dataIO_DB.MakeQuery(sql)
                    If reader.Read Then
                        newFullDay = reader.GetBoolean(0)
                    End If
                    If oldFullDay <> newFullDay Then
                        MsgBox("Внимание! В раздел включаются зоны с одинаковым значением тактики 'Круглосуточно' ! ", MsgBoxStyle.Information, "Внимание!!!")
                        ' Leaves the row in edit mode with its buttons unchanged, so the user can
                        ' correct it.
                        Exit Sub
                    End If
                End If
            End If

            ' The name and SMS are limited by maxLenStr and maxLenSMS and must not contain an
            ' apostrophe. The SMS text goes into a quoted SQL literal on the next statement, so
            ' both checks must pass before it is written.
            If Not CheckDateSimAndLen(tableZones(3, tableZones.CurrentRow.Index).Value, "Наименование", forbiddenChars, maxLenStr) Then Exit Sub
            If Not CheckDateSimAndLen(tableZones(7, tableZones.CurrentRow.Index).Value, "SMS", forbiddenChars, maxLenSMS) Then Exit Sub
            sql = "update Зоны Set Зоны.SMS = '" & tableZones(7, tableZones.CurrentRow.Index).Value & "'  where Зоны.КодЗоны = " & _
                        tableZones(0, tableZones.CurrentRow.Index).Value
            reader = dataIO_DB.MakeQuery(sql)
            codeDiv = 0

            ' The grid values from here on are read from the selected row. Earlier values came
            ' from CurrentRow.
            indSel = tableZones.SelectedRows(0).Index
            ' OK/Cancel are turned off and New/Change back on. Any later return from this handler
            ' leaves the grid out of edit mode.
            btnCancelZone.Enabled = False
            btnOkZone.Enabled = False
            btnNewChgZone.Enabled = True

            type_zone = CType(tableZones(2, indSel).Value, String)
            Dim nameZone As String = CType(tableZones(3, indSel).Value, String)
            codeZone = tableZones(0, indSel).Value
            ' "-" in the partition column is stored as 0, meaning no partition.
            If tableZones(5, indSel).Value = "-" Then
                newNumDivReset = 0
            Else
                newNumDivReset = tableZones(5, indSel).Value
            End If
            codeTypeZone = dataIO_DB.ConvTypeZoneTextToDig(type_zone)
            Dim numKeys As String = Nothing
            ' Column 6 lists the zone's keys. For an unused, fire or technological zone, its rows
            ' in Ключи are deleted.
            numKeys = Trim(tableZones(6, indSel).Value)
            If Not numKeys = "-" And Not numKeys = "" Then
                Dim TZona As Object
                TZona = tableZones(2, indSel).Value
                If (TZona = "Неиспользуемая") OrElse (TZona = "Пожарная") OrElse (TZona = "Технологическая") Then
                    query = " DELETE * FROM Ключи WHERE Ключи.КодЗоны = " & codeZone.ToString
                    dataIO_DB.ExecuteQuery(query)
                End If

            End If

            ' recTabZones holds the type, name and partition number from before the edit. The zone
            ' is written to the database only when one of them differs.
            If recTabZones(0) <> type_zone Or recTabZones(1) <> nameZone Or CInt(recTabZones(2)) <> newNumDivReset Then
                ' A zone changed to "Неиспользуемая" without a new name gets the default name in
                ' both the grid and the database.
                If type_zone = "Неиспользуемая" And recTabZones(1) = nameZone Then
                    nameZone = "Имя зоны"
                    tableZones(3, indSel).Value = nameZone
                End If
                ' codeDiv is the partition's code, or 0 when the zone has no partition.
                If newNumDivReset > 0 Then codeDiv = tableDivisions(0, newNumDivReset - 1).Value
                dataIO_DB.UpdateZoneToDB(codeZone, codeTypeZone, codeDiv, nameZone)
                ' Column 4 shows the zone parameters only while it is visible, and only then is
                ' the row refreshed with the new type and code.
                If tableZones.Columns(4).Visible Then OutAddValuesInFieldParamtrs(indSel, tableZones.Rows(indSel).Cells(2).Value, tableZones.Rows(indSel).Cells(0).Value)
            End If
            tableZones.ReadOnly = True
            EnabledOtherTableBtn(tablZones, True)
            ' Compares the first 8 characters, so every "Охранная" type, for example "Охранная -
            ' Точка доступа", triggers CalcTypeZone.
            If Mid(Trim(type_zone), 1, 8) = "Охранная" Then CalcTypeZone()
            updAftrChngDivOrZone(False, tableAllDevices.SelectedRows(0).Cells(0).Value, tableDivisions.CurrentRow.Index, indSel)
            isExitEditRowZ = False
            ' Receives the pre-edit values in recTabZones, which it needs to find the partition
            ' the zone's bit leaves.
            UpdatePartZone(codeDev, numRowZone, recTabZones, type_zone, newNumDivReset)
        End If ' for if_NewChgZone_Enabled
        'Update data in tableParamTypeDev and Relay in the tableAllDevices if changed type zone
        If recTabZones(0) <> type_zone Then
            Dim codeZone As Integer = CType(tableZones(0, tableZones.CurrentRow.Index).Value, Integer)
            ' A changed type drops the zone's tactics, SMS and relay bits (see
            ' ResetZoneOfNewType).
            ResetZoneOfNewType(codeDev, codeZone, numRowZone)
        End If
    End Sub

    ' Маски разделов прибора после смены типа или раздела зоны (бит - номер строки зоны numRowZone);
    ' recTabZones - тип, имя и номер раздела зоны до смены, type_zone и newNumDivReset - после (0 - без раздела)
    Private Sub UpdatePartZone(ByVal codeDev As Object, ByVal numRowZone As Integer, ByVal recTabZones() As String, ByVal type_zone As String, ByVal newNumDivReset As Integer)
        Dim sql As String
        Dim reader As OleDbDataReader
        Dim mask() As UInteger
        ' One mask per partition, indices 0 to 3. Bit n of a mask stands for the zone in row n.
        ReDim mask(3)
        Dim countDivisions As Integer
        countDivisions = 4
        Dim model As String = Trim(tableAllDevices(2, tableAllDevices.SelectedRows(0).Index).Value)


        ' These models have 2 partitions, so only the first 2 masks are written back.
        If model = "ВС-ПК2 GSM" Or model = "ВС-ПК2 GSM 2" Or model = "MIRAVIO – ДОМ  GSM – В2" Then countDivisions = 2
        ' The masks change only if the zone's type or partition changed.
        If recTabZones(0) <> type_zone Or CInt(recTabZones(2)) <> newNumDivReset Then
            sql = "Select Разделы.PART FROM Разделы WHERE Разделы.КодПрибора = " & codeDev & " ORDER BY Разделы.ПорядковыйНомер;"
            reader = dataIO_DB.MakeQuery(sql)
            Dim i_indx_mask As Integer = 0
            ' Fills mask in partition order. A device with fewer partitions leaves the remaining
            ' masks at 0.
            Do While reader.Read
                mask(i_indx_mask) = reader.GetInt32(0)
                i_indx_mask += 1
            Loop
            If CInt(recTabZones(2)) > 0 Then
                ' And binds tighter than Or, so the test is (type changed and not Охранная →
                ' Охранная - Точка доступа) or partition changed. In the assignment, subtraction
                ' binds tighter than And. Example: numRowZone=3 gives bit 8, so the mask is And-ed
                ' with maxLenStr-8. A type change within the same partition goes through this line
                ' but not the next.
                If recTabZones(0) <> type_zone And Not (recTabZones(0) = "Охранная" And type_zone = "Охранная - Точка доступа") Or CInt(recTabZones(2)) <> newNumDivReset Then mask(CInt(recTabZones(2)) - 1) = (mask(CInt(recTabZones(2)) - 1) And maxLenStr - (1 << numRowZone))
            End If
            ' Sets the zone's bit in its new partition only if the partition changed. Example:
            ' moving the row-3 zone from partition 1 to 2 gives mask(1) Or 8.
            If newNumDivReset > 0 And Not (CInt(recTabZones(2)) = newNumDivReset) Then mask((newNumDivReset - 1)) = (mask((newNumDivReset - 1)) Or (1 << numRowZone))
            For ind As Integer = 0 To countDivisions - 1
                ' Writes mask(ind) to the partition in tableDivisions row ind, which assumes the
                ' grid lists the partitions in the same order as the query.
                sql = "update Разделы Set Разделы.PART = " & CType(mask(ind), String) & "  where Разделы.Кодраздела = " & tableDivisions(0, ind).Value
                reader = dataIO_DB.MakeQuery(sql)
            Next
        End If
    End Sub

    ' Зона нового типа (codeZone - код зоны, numRowZone - номер её строки): тактики по умолчанию,
    ' без SMS и реле; реле прибора без зон - типа по умолчанию
    Private Sub ResetZoneOfNewType(ByVal codeDev As Object, ByVal codeZone As Integer, ByVal numRowZone As Integer)
        ' Nine tactic flags, all False, are saved as the zone's defaults.
        Dim takts(8) As Boolean
        Dim query As String
        Dim reader As OleDbDataReader
        For ind_tkt As Integer = 0 To 8
            takts(ind_tkt) = False
        Next
        'Record takts and numdivision in table Zones
        dataIO_DB.SetDefTaktsZone(codeZone, takts)
        ' Clears the zone's SMS text and its relay flags.
        saveSmsReleInZone(codeZone, "", False, False, False)
        ' Indices 0-2 hold the relay types and 3-5 the zone bit masks of relays 1-3.
        Dim rele() As UInteger = dataIO_DB.GetRele(CType(codeDev, String))
        ' When both options are checked, every zone is removed from all three relays. Otherwise
        ' only this zone's bit is removed, the And with maxLenStr less 1<<numRowZone used in
        ' UpdatePartZone.
        If (childSetting.cbResetZoneToRele.Checked AndAlso childExtraOnDevice.doubleRele.Checked) Then
            rele(3) = 0 : rele(4) = 0 : rele(5) = 0
        Else
            rele(3) = rele(3) And maxLenStr - (1 << numRowZone)
            rele(4) = rele(4) And maxLenStr - (1 << numRowZone)
            rele(5) = rele(5) And maxLenStr - (1 << numRowZone)
        End If
        For indRel = 0 To 2
            ' A relay left with no zones reverts to its default type from releDefault, except
            ' a remote-controlled one (constTRele_DIST), which is kept.
            If rele(indRel + 3) = 0 And rele(indRel) <> constTRele_DIST Then rele(indRel) = releDefault(indRel, 0)
        Next
        ' Writes all three types and masks together and sets the device's Double and
        ' AlternLogicRele flags to false in the same update.
        query = " UPDATE Приборы SET Приборы.Double = false, Приборы.AlternLogicRele = false " & _
                        " , Приборы.ТипРеле1 = " & rele(0) & ", Приборы.ТипРеле2 = " & rele(1) & _
                        ", Приборы.ТипРеле3 = " & rele(2) & ", Приборы.Реле1 = " & CType(rele(3), String) & _
                        ", Приборы.Реле2 = " & CType(rele(4), String) & ", Приборы.Реле3 = " & CType(rele(5), String) & _
                        " WHERE Приборы.КодПРИБОРА=" & codeDev
        reader = dataIO_DB.MakeQuery(query)
    End Sub
    Private Sub tableAllDevices_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles tableAllDevices.RowValidating
        ' While a device row is being edited (Change disabled), isExitEditRowD decides whether
        ' leaving the row is cancelled. OK and Cancel set it to False.
        If Not btnChgDevice.Enabled Then e.Cancel = isExitEditRowD
    End Sub

    Private Sub tableTel_GrpEvents_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles tableTel_GrpEvents.RowValidating
        ' Same rule for the phone grid, using isExitEditRowT.
        If Not btnChgTelDev.Enabled Then e.Cancel = isExitEditRowT
    End Sub

    Private Sub tableDivisions_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles tableDivisions.RowValidating
        ' The partition grid blocks leaving a row only while its panel is enabled.
        If Not btnNewChgDivsn.Enabled And SplitVtlDivisionZones.Panel1.Enabled Then e.Cancel = isExitEditRowS
    End Sub


    ''' <summary>
    ''' Returns False at the first string from sim found in text and shows which one it was, or when
    ''' the text is longer than maxLength.
    ''' </summary>
    Private Function CheckDateSimAndLen(ByVal text As String, ByVal nameField As String, ByVal sim() As String, ByVal maxLength As Integer) As Boolean
        ' The length is checked before the characters, so an over-long text reports only its
        ' length. Len of Nothing is 0.
        If Len(text) > maxLength Then
            MsgBox("ВНИМАНИЕ! Длина текста поля " & nameField & " не может превышать " & CType(maxLength, String) & " символов !", MsgBoxStyle.Information, Nothing)
            Return False
        End If
        For ind As Integer = 0 To sim.Length - 1
            ' InStr returns 0 when the string is absent. Its 1-based position is not otherwise
            ' used.
            If InStr(text, sim(ind)) <> 0 Then
                MsgBox("ВНИМАНИЕ! В тексте поля " & nameField & " присутствует недопустимый символ (" & sim(ind) & ") !", MsgBoxStyle.Information, Nothing)
                Return False
            End If

        Next

        Return True
    End Function
    Private Sub btnOkDevice_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOkDevice.MouseDown
        Dim codeTypeDevice As Integer = 0
        Dim addRows As Boolean = False
        Dim newModel As String
        Dim newNumDevice As String
        Dim forbiddenChars(0) As String
        Dim subtypeDev As Integer = 0
        ВыборТактикиToolStripMenuItem.Enabled = True
        forbiddenChars(0) = "'"
        'Проверка имени прибора  на наличие "'"
        If Not CheckDateSimAndLen(tableAllDevices(3, tableAllDevices.CurrentRow.Index).Value, "Номер прибора", forbiddenChars, maxLenStr) Then Exit Sub
        ' One or two spaces are refused outright, because after trimming they are empty and would
        ' pass the digit loop below.
        If tableAllDevices(3, tableAllDevices.CurrentRow.Index).Value = " " Or tableAllDevices(3, tableAllDevices.CurrentRow.Index).Value = "  " Then
            MsgBox("ВНИМАНИЕ! В тексте поля 'Номер прибора' присутствует недопустимый символ - пробел!", MsgBoxStyle.Information, "")
            Exit Sub
        End If
        newNumDevice = ""
        newNumDevice = Trim(tableAllDevices(3, tableAllDevices.CurrentRow.Index).Value)
        'Проверка имени прибора на наличие не числа
        For tt = 1 To newNumDevice.Length
            If Not (Mid(newNumDevice, tt, 1) Like "[0-9]") Then
                MsgBox("Внимание! Поле 'Номер прибора' может содержать только цифровые значения !", MsgBoxStyle.OkOnly, "")

                Exit Sub
            End If
        Next
        'Проверка примечания к прибору  на наличие "'"
        If Not CheckDateSimAndLen(tableAllDevices(5, tableAllDevices.CurrentRow.Index).Value, "Примечание", forbiddenChars, maxLenStr) Then Exit Sub

        Dim phoneDevice As String
        'Проверка правильности номера телефона СМС
        phoneDevice = tableAllDevices(4, tableAllDevices.CurrentRow.Index).Value
        ' A Nothing cell becomes "", so the digit extraction always gets a string. A result of
        ' "error" ends the handler with the row still in edit mode.
        If phoneDevice Is Nothing Then phoneDevice = ""
        Dim recNumTelSMS As String = dataIO_DB.GetOnlyDigitInStr(phoneDevice)
        If recNumTelSMS = "error" Then Exit Sub
        ' Only the digits count toward the limit. Separators such as dashes or spaces are not
        ' counted.
        If recNumTelSMS.Length > maxLengthTelefWDiv Then
            MsgBox("Внимание! Длинна номера телефона (без разделителей) не может превышать " & maxLengthTelefWDiv & " символов !", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        'Define New Type device
        newModel = tableAllDevices(2, tableAllDevices.CurrentRow.Index).Value

        ' isPressNew marks a row added by New. That row is created with its phone records and then
        ' sized and set up as a new device.
        If isPressNew Then
            CreateNewDeviceTelCalls()
            tableAllDevices.CurrentCell = tableAllDevices(3, tableAllDevices.RowCount - 1)
            If tableTel_GrpEvents.RowCount < 1 Then addRows = True
            checkAndUpdate(addRows)
            isPressNew = False
            ReSizeTable(isResize)
            УправлениетепломToolStripMenuItem.BackColor = Color.LightGray
            ManageHeat(False)
            btnDelAllDevice.Enabled = True
            ToolStripDropDownButton2.Enabled = True
            ЗаписьПараметровToolStripMenuItem.Enabled = True
            ToolStripButton5.Enabled = True
        Else
            ' The model's 6th character (index 5) is a digit, and subtracting 48, the code of '0',
            ' gives its value. In "ВС-ПК2 GSM" the character at index 5 is '2', giving 2.
            Dim numOldType As Integer = AscW(recTablDevices_(0)(5)) - 48
            Dim numNewType As Integer = AscW(newModel(5)) - 48
            IsChangeTypeDev(CUInt(numNewType), CUInt(numOldType))

            Dim nameDevice As String = tableAllDevices(3, tableAllDevices.CurrentRow.Index).Value
            ' A blank device name is saved as "0" in both the grid and the database.
            If nameDevice Is Nothing Then
                nameDevice = "0"
                tableAllDevices(3, tableAllDevices.CurrentRow.Index).Value = "0"
            End If
            Dim noteDevice As String = tableAllDevices(5, tableAllDevices.CurrentRow.Index).Value

            ' The database is written only when model, name, phone or note differs from the values
            ' saved before editing. Both the phone as typed and its digits are passed.
            If recTablDevices_(0) <> newModel Or recTablDevices_(1) <> nameDevice Or recTablDevices_(2) <> phoneDevice Or recTablDevices_(3) <> noteDevice Then
                Dim codeDev As Integer = tableAllDevices(0, tableAllDevices.CurrentRow.Index).Value
                Dim numDevice As Integer = tableAllDevices(1, tableAllDevices.CurrentRow.Index).Value
                'Find Modification device and Subtype 
                codeTypeDevice = dataIO_DB.ConvTypeDeviceTextToDig(newModel, subtypeDev)
                dataIO_DB.UpdateDeviceToDB(CType(codeDev, UInteger), CType(numDevice, UInteger), CType(codeTypeDevice, String), nameDevice, phoneDevice, recNumTelSMS, noteDevice)
            End If
        End If  ' for if_Only_recNewModel_changed
        btnCancelDev.Enabled = False : btnOkDevice.Enabled = False
        btnChgDevice.Enabled = True : newDevice.Enabled = True
        btnDelDevice.Enabled = True
        btnExtraDevices.Enabled = True

        ' Count - 2 skips the last row.
        For ch = 0 To tableAllDevices.Rows.Count - 2
            tableAllDevices.Rows(ch).ReadOnly = True
        Next

        isPressNew = False
        tableAllDevices.ReadOnly = True
        EnabledOtherTableBtn(tablDevice, True)
        Dim indD As Integer
        indD = tableAllDevices.CurrentRow.Index
        isExitEditRowD = False
        nTDevSelect = tableAllDevices.SelectedRows(0).Index
        ЗаписьКонфигурацииToolStripMenuItem.Enabled = True
        ' subtypeDev is filled by the conversion. Subtypes 4 to 6 enable temperature control.
        codeTypeDevice = dataIO_DB.ConvTypeDeviceTextToDig(newModel, subtypeDev)
        If subtypeDev > 3 And subtypeDev < 7 Then
            КонтрольТемпературыToolStripMenuItem1.Enabled = True
        Else
            КонтрольТемпературыToolStripMenuItem1.Enabled = False
        End If
    End Sub
    Private Sub btnCancelDev_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCancelDev.MouseDown
        btnOkDevice.Enabled = False : newDevice.Enabled = True : btnCancelDev.Enabled = False
        ВыборТактикиToolStripMenuItem.Enabled = True
        ' nTDevSelect is the row edited last; out of range, it falls back to row 0.
        If nTDevSelect < 0 Or nTDevSelect > tableAllDevices.RowCount - 1 Then nTDevSelect = 0
        ' A row added by New is removed. An existing row gets its model, name, phone and note
        ' back.
        If isPressNew Then
            tableAllDevices.Rows.RemoveAt(tableAllDevices.SelectedRows(0).Index)
        Else
            tableAllDevices(2, nTDevSelect).Value = recTablDevices_(0)
            tableAllDevices(3, nTDevSelect).Value = recTablDevices_(1)
            tableAllDevices(4, nTDevSelect).Value = recTablDevices_(2)
            tableAllDevices(5, nTDevSelect).Value = recTablDevices_(3)
        End If
        isExitEditRowD = False
        If tableAllDevices.RowCount > 0 Then
            ' The column stays the same and the current row moves back to the restored one.
            tableAllDevices.CurrentCell = tableAllDevices(tableAllDevices.CurrentCell.ColumnIndex, nTDevSelect)
            btnChgDevice.Enabled = True : btnDelDevice.Enabled = True : EnabledOtherTableBtn(tablDevice, True)
        End If
        isPressNew = False : tableAllDevices.ReadOnly = True
    End Sub
    Private Sub btnCancelTelDev_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCancelTelDev.MouseDown
        panelMoveTelCall.Enabled = True
        btnCancelTelDev.Enabled = False : btnOkTelDev.Enabled = False : btnChgTelDev.Enabled = True : btnDelTelDev.Enabled = True
        ' Restores the number, the eight event groups, the call duration, the zone and the
        ' subscriber from recTablTelCalls. indGrTelCall maps group i to its grid column.
        tableTel_GrpEvents(2, tableTel_GrpEvents.CurrentRow.Index).Value = recTablTelCalls.numTel
        For ind = 0 To 7
            tableTel_GrpEvents(indGrTelCall(ind), tableTel_GrpEvents.CurrentRow.Index).Value = recTablTelCalls.group(ind).ToString()
        Next
        tableTel_GrpEvents(11, tableTel_GrpEvents.CurrentRow.Index).Value = recTablTelCalls.prolongTCall
        tableTel_GrpEvents(13, tableTel_GrpEvents.CurrentRow.Index).Value = recTablTelCalls.abonent
        tableTel_GrpEvents(12, tableTel_GrpEvents.CurrentRow.Index).Value = recTablTelCalls.numZone
        tableTel_GrpEvents.ReadOnly = True
        EnabledOtherTableBtn(tablTelCalls, True)
        changeStyleDGCombColmn(DataGridViewComboBoxDisplayStyle.Nothing, FlatStyle.Standard)
        isExitEditRowT = False
    End Sub
    Private Sub btnOkTelDev_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOkTelDev.MouseDown
        Dim groupT(7) As Char
        Dim prlngTCall As Boolean = False, recAbonent As String = "", recZoneTCall As String = ""
        Dim recUpdatTComm As Boolean
        Dim newNumTelCall As String = ""
        Dim forbiddenChars(0) As String
        forbiddenChars(0) = "'"
        Dim strNum As String = ""
        'Проверка правильности номера телефона СОУ
        If Not CheckDateSimAndLen(tableTel_GrpEvents(13, tableTel_GrpEvents.CurrentRow.Index).Value, "Абонент", forbiddenChars, maxLenStr) Then Exit Sub
        strNum = tableTel_GrpEvents(2, tableTel_GrpEvents.CurrentRow.Index).Value
        newNumTelCall = dataIO_DB.GetOnlyDigitInStr(strNum)
        If newNumTelCall = "error" Then Exit Sub
        'Проверка правильности номера телефона
        If Trim(strNum).Length > 0 Then
            If newNumTelCall.Length > maxLengthTelefWDiv Then
                MsgBox("Внимание! Длинна номера телефона (без разделителей) не может превышать " & maxLengthTelefWDiv & " символов !", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If
        panelMoveTelCall.Enabled = True
        btnCancelTelDev.Enabled = False : btnOkTelDev.Enabled = False : btnChgTelDev.Enabled = True : btnDelTelDev.Enabled = True : upRecTel.Enabled = False : downRecTel.Enabled = False
        For ind = 0 To 7
            ' Each group cell is read as a Char, and the first one that differs from the saved
            ' group marks a change.
            groupT(ind) = tableTel_GrpEvents(indGrTelCall(ind), tableTel_GrpEvents.CurrentRow.Index).Value
        Next
        prlngTCall = tableTel_GrpEvents(11, tableTel_GrpEvents.CurrentRow.Index).Value
        recAbonent = tableTel_GrpEvents(13, tableTel_GrpEvents.CurrentRow.Index).Value
        recZoneTCall = tableTel_GrpEvents(12, tableTel_GrpEvents.CurrentRow.Index).Value
        recUpdatTComm = False
        For ind = 0 To 7
            If groupT(ind) <> recTablTelCalls.group(ind) Then
                recUpdatTComm = True : Exit For
            End If
        Next

        ' The record is written if the number as typed, duration, any group, subscriber or zone
        ' differs. The raw number and its digits go to the database.
        If Not recTablTelCalls.numTel = strNum Or Not recTablTelCalls.prolongTCall = prlngTCall Or recUpdatTComm Or Not recTablTelCalls.abonent = recAbonent Or Not recTablTelCalls.numZone = recZoneTCall Then
            Dim idTel, orderTel As Integer
            idTel = tableTel_GrpEvents(0, tableTel_GrpEvents.CurrentRow.Index).Value
            orderTel = tableTel_GrpEvents(1, tableTel_GrpEvents.CurrentRow.Index).Value
            dataIO_DB.UpdateTelCallsToDB(idTel, orderTel, strNum, newNumTelCall, groupT, prlngTCall, recAbonent, recZoneTCall)
        End If
        tableTel_GrpEvents.ReadOnly = True
        EnabledOtherTableBtn(tablTelCalls, True)
        changeStyleDGCombColmn(DataGridViewComboBoxDisplayStyle.Nothing, FlatStyle.Standard)
        isExitEditRowT = False
    End Sub
    ' A mouse press on OK or Cancel of the phones raises MouseDown and then Click; Enter or Space
    ' raises Click alone, which then does what the mouse does.
    Private isMouseDownTel As Boolean
    Private Sub btnOkCancelTelDev_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOkTelDev.MouseDown, btnCancelTelDev.MouseDown
        isMouseDownTel = True
    End Sub
    ' A press that ends the edit disables the button, and one refused with a message loses its
    ' Click: no Click follows it, and a key on OK or Cancel is the keyboard's own.
    Private Sub btnChgTelDev_ClickReset(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChgTelDev.Click, btnOkTelDev.PreviewKeyDown, btnCancelTelDev.PreviewKeyDown
        isMouseDownTel = False
    End Sub
    Private Sub btnOkTelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkTelDev.Click
        ' Click after a mouse press does nothing more. A keyboard Click runs the MouseDown
        ' handler, which does not use e, so passing Nothing is enough.
        If Not isMouseDownTel Then btnOkTelDev_MouseDown(sender, Nothing)
        isMouseDownTel = False
    End Sub
    Private Sub btnCancelTelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelTelDev.Click
        If Not isMouseDownTel Then btnCancelTelDev_MouseDown(sender, Nothing)
        isMouseDownTel = False
    End Sub
    Private Sub btnCancelDivsn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCancelDivsn.MouseDown
        btnCancelDivsn.Enabled = False : btnOkDivsn.Enabled = False
        btnNewChgDivsn.Enabled = True : btnDelDivsn.Enabled = True

        ' Columns 1 to 4 are restored from recTablDivis(0) to recTablDivis(3), so column 2, the
        ' type, matches recTablDivis(1).
        tableDivisions(1, tableDivisions.CurrentRow.Index).Value = recTablDivis(0)
        tableDivisions(2, tableDivisions.CurrentRow.Index).Value = recTablDivis(1)
        tableDivisions(3, tableDivisions.CurrentRow.Index).Value = recTablDivis(2)
        tableDivisions(4, tableDivisions.CurrentRow.Index).Value = recTablDivis(3)
        tableDivisions.ReadOnly = True
        EnabledOtherTableBtn(tablDivision, True)
        isExitEditRowS = False
    End Sub
    Private Sub btnOkDivsn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOkDivsn.MouseDown
        Dim forbiddenChars(0) As String
        forbiddenChars(0) = "'"
        Dim indDiv As Integer = tableDivisions.CurrentRow.Index
        Dim codeDiv As UInteger = CUInt(tableDivisions(0, indDiv).Value)
        Dim typeDiv As String = CStr(tableDivisions(2, indDiv).Value)
        Dim nameDiv As String = CStr(tableDivisions(3, indDiv).Value)
        ' If the name is refused, the row stays in edit mode.
        If Not CheckDateSimAndLen(nameDiv, "Наименование", forbiddenChars, maxLenStr) Then Exit Sub
        btnCancelDivsn.Enabled = False : btnOkDivsn.Enabled = False
        btnNewChgDivsn.Enabled = True : btnDelDivsn.Enabled = True
        ' Zones of the division's old type leave it when its type changes.
        If typeDiv <> recTablDivis(1) Then dataIO_DB.DelRelationDivAndZones(codeDiv)
        ' The type's position in typesDivision is stored as its numeric code.
        dataIO_DB.UpdateDivisToDB(codeDiv, CUInt(Array.IndexOf(typesDivision, typeDiv)), nameDiv)
        tableDivisions.ReadOnly = True
        EnabledOtherTableBtn(tablDivision, True)
        isExitEditRowS = False
        ' Refreshes the dependent views for the selected device, keeping the current partition and
        ' zone rows.
        updAftrChngDivOrZone(False, tableAllDevices.SelectedRows(0).Cells(0).Value, indDiv, tableZones.CurrentRow.Index)
    End Sub
End Class
