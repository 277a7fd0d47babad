Option Explicit On
Imports System.Data.OleDb


''' <summary>
''' Shows the keys of one device (codeDev) in the keysZone grid and saves each new, changed or
''' deleted key to the database through workWithDB. Grid columns are: 0 the database КодКлюча, 1 the
''' number in the system, 2 the number in the device, 3 the owner, 4 the type text, 5 the key ID and
''' 6 the portal ID. A new key takes this path: newKey_Click shows the entry buttons, then
''' inputValueKey_Click_1 or inputCodePortal_Click appends a row and opens it for editing, and then
''' okEditKey_MouseDown either validates and inserts it or cancelEditKey_MouseDown removes it.
''' changeKey_Click follows the same OK/cancel path but ends in an UPDATE or a restore. Shared flags
''' (isPressNewKey, isPressInput, isPressReadKey, isPressBtnInput, attribPressInputOrCodePortal,
''' isExitEditRowK) record which button began the current edit and lock the grid on that row until
''' it ends.
''' </summary>
Public Class Keys
    ''' <summary>
    ''' Indexed as (column, row), with first index 0–5 matching grid columns 0–5; ShowKeysCtrl
    ''' copies it into the grid.
    ''' </summary>
    Private keysCtrl(,) As String
    Private keysPA(,) As String
    ''' <summary>
    ''' True when an edit began from inputValueKey or changeKey, False from inputCodePortal;
    ''' okEditKey_MouseDown uses it to decide whether A–F letters are allowed and whether the ID is
    ''' converted with transCodePortal.
    ''' </summary>
    Private isPressBtnInput As Boolean = True
    Protected dataIO_DB As workWithDB = Nothing
    Private isPressNewKey As Boolean
    ''' <summary>
    ''' Count of grid rows visible for the selected key type; zero disables change and delete, and
    ''' count + 1 becomes the system number of a new key.
    ''' </summary>
    Private maxOrdNumRowOnScreen As Integer = 0
    ''' <summary>
    ''' Index of the row that was selected when newKey was pressed, so cancel can return the cursor
    ''' there.
    ''' </summary>
    Private nTKeySelect As Integer = 0
    ''' <summary>
    ''' Number in device given to a new key; set from MinNumForDevice and written by the INSERT in
    ''' okEditKey_MouseDown.
    ''' </summary>
    Private maxNumInDev As Integer = 0
    Private isPressReadKey As Boolean
    Private isPressInput As Boolean
    ''' <summary>
    ''' Owner (0) and key ID (1) of the current row before a change edit; used to restore on cancel,
    ''' to skip an unchanged UPDATE and to let a key keep its own ID in the duplicate check.
    ''' </summary>
    Private recTablKeys(1) As String
    ''' <summary>
    ''' While True, keysZone_RowValidating cancels leaving the row under edit.
    ''' </summary>
    Private isExitEditRowK As Boolean = False
    Public codeDev As Integer

    ' вспомагательные переменные для выяснения была нажата копка ввести или код-портал 
    Private attribPressInputOrCodePortal As Integer = 0
    ''' <summary>
    ''' Values of attribPressInputOrCodePortal: pressInput, and pressChange when cell 6 is "0", make
    ''' okEditKey_MouseDown demand a 12-character ID; pressCodePortal skips that check; cancel
    ''' resets it to 0.
    ''' </summary>
    Private Const pressInput As Integer = 1
    Private Const pressChange As Integer = 10
    Private Const pressCodePortal As Integer = 20

    ''' <summary>
    ''' Only disables readValueKey; the row for manual input is added by inputValueKey_Click_1,
    ''' which handles inputValueKey.Click.
    ''' </summary>
    Public Sub inputValueKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        readValueKey.Enabled = False
    End Sub
    ''' <summary>
    ''' Only hides the three entry buttons; flags and grid state are reset by
    ''' cancelEditKey_MouseDown.
    ''' </summary>
    Public Sub cancelEditKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        inputValueKey.Visible = False
        readValueKey.Visible = False
        inputCodePortal.Visible = False

    ' окончание редактирование ключа
    End Sub

    Public Sub Keys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Marks the form's end state as the Ch value; okEditKey_MouseDown switches it to Ok once a
        ' key passes the duplicate check.
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ch
        isPressReadKey = False
        isPressInput = False
        isPressNewKey = False
        dataIO_DB = New workWithDB(PrjConstants.connProviderConfig)

        maxOrdNumRowOnScreen = 0
        maxNumInDev = 0


        ' With the type selector shown, the form opens on control keys: "Точка Доступа" rows are
        ' hidden, only visible rows are counted, but maxNumInDev takes the largest column-2 value
        ' over all rows. Example: types Управления/Точка Доступа/Управления with numbers 1/2/3
        ' give maxNumInDev 3, count 2 and row 1 hidden.
        If grpTypeKey.Visible Then
            For i = 0 To keysZone.RowCount - 1 Step 1
                If keysZone.Item(2, i).Value > maxNumInDev Then
                    maxNumInDev = keysZone.Item(2, i).Value
                End If
                If keysZone.Item(4, i).Value = "Точка Доступа" Then
                    keysZone.Rows(i).Visible = False
                Else
                    maxOrdNumRowOnScreen += 1
                End If
            Next
        Else
            ' Without the type selector every row is shown, so both counters equal the row count.
            maxOrdNumRowOnScreen = keysZone.RowCount
            maxNumInDev = maxOrdNumRowOnScreen
        End If

        If maxOrdNumRowOnScreen = 0 Then
            changeKey.Enabled = False
            btnDelKey.Enabled = False
        Else
            ' Shows the portal ID for the first row only if that row is visible and cell 6 is
            ' neither "0" nor empty; later rows are handled by keysZone_RowEnter.
            If keysZone.Rows(0).Visible AndAlso Not (keysZone.Rows(0).Cells(6).Value = "0" Or keysZone.Rows(0).Cells(6).Value = "") Then
                idKeyCodePortal.Text = keysZone.Rows(0).Cells(6).Value
                idKeyCodePortal.Visible = True
                lbIdKeyCodePortal.Visible = True
            End If
        End If

        ' Sets tooltips cell by cell for columns 2–5 of every row, hidden ones included.
        For i = 0 To keysZone.RowCount - 1 Step 1
            keysZone.Rows(i).Cells(2).ToolTipText = "Порядковый номер ключа в приборе"
            keysZone.Rows(i).Cells(3).ToolTipText = "Собственник ключа - человек за которым закреплен ключ"
            keysZone.Rows(i).Cells(4).ToolTipText = "Тип ключа: ключ управления или доступа"
            keysZone.Rows(i).Cells(5).ToolTipText = "Значение идентифицирующее ключ и хранящееся в нём"
        Next
    End Sub

    ''' <summary>
    ''' Each pass adds a row and writes to row index i, so the values land in the new rows only when
    ''' the grid starts empty; type 0 shows as "Управления", anything else as "Точка Доступа";
    ''' nothing happens when keysCtrl is Nothing.
    ''' </summary>
    Sub ShowKeysCtrl()
        Dim i As Integer
        If Not keysCtrl Is Nothing Then
            For i = 0 To UBound(keysCtrl, 2) Step 1
                keysZone.Rows.Add()
                keysZone.Item(0, i).Value = keysCtrl(0, i)
                keysZone.Item(1, i).Value = keysCtrl(1, i)
                keysZone.Item(2, i).Value = keysCtrl(2, i)
                keysZone.Item(3, i).Value = keysCtrl(3, i)
                If keysCtrl(4, i) = 0 Then
                    keysZone.Item(4, i).Value = "Управления"
                Else
                    keysZone.Item(4, i).Value = "Точка Доступа"
                End If
                keysZone.Item(5, i).Value = keysCtrl(5, i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Begins manual entry of a new key: the query lists this device's key numbers in order, and
    ''' the value MinNumForDevice returns for it becomes the row's number in device and maxNumInDev
    ''' for the later INSERT.
    ''' </summary>
    Sub inputValueKey_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inputValueKey.Click
        attribPressInputOrCodePortal = pressInput
        Dim sql As String = ""
        isPressBtnInput = True

        sql = " SELECT Ключи.НомерКлючаВПриборе " & _
               "FROM Ключи where Ключи.КодЗоны in (SELECT Зоны.КодЗоны FROM Зоны WHERE КодПрибора = " & codeDev.ToString() & ") " & _
               "ORDER BY Ключи.НомерКлючаВПриборе"


        isPressReadKey = False
        ' isPressInput tells cancelEditKey_MouseDown to remove the appended row.
        isPressInput = True
        inputValueKey.Enabled = False
        readValueKey.Enabled = False
        okEditKey.Enabled = True
        cancelEditKey.Enabled = True
        keysZone.Rows.Add()
        ' System number shown as visible count + 1, the same value okEditKey_MouseDown writes
        ' after incrementing maxOrdNumRowOnScreen.
        keysZone.Item(1, keysZone.RowCount - 1).Value = maxOrdNumRowOnScreen + 1
        maxNumInDev = dataIO_DB.MinNumForDevice(sql).ToString
        keysZone.Item(2, keysZone.RowCount - 1).Value = maxNumInDev
        keysZone.Item(3, keysZone.RowCount - 1).Value = " "
        If typeKey_Control.Checked Then
            keysZone.Item(4, keysZone.RowCount - 1).Value = "Управления"
        Else
            keysZone.Item(4, keysZone.RowCount - 1).Value = "Точка Доступа"
        End If
        ' Default ID of twelve zeros is exactly long enough for the 12-character rule.
        keysZone.Item(5, keysZone.RowCount - 1).Value = "000000000000"
        keysZone.Columns.Item(3).ReadOnly = False
        keysZone.Columns.Item(5).ReadOnly = False
        ' Only owner and ID become editable; the cursor is put on the new ID cell, and
        ' isExitEditRowK then keeps the user on this row until OK or cancel.
        keysZone.CurrentCell = keysZone.Item(5, keysZone.RowCount - 1)
        keysZone.BeginEdit(True)
        isExitEditRowK = True
    End Sub
    ''' <summary>
    ''' Read mode adds no row, so cancelEditKey_MouseDown has nothing to remove for it.
    ''' </summary>
    Public Sub readValueKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readValueKey.Click
        isPressReadKey = True
        isPressInput = False
        inputValueKey.Enabled = False
        readValueKey.Enabled = False
        okEditKey.Enabled = True
        cancelEditKey.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows control keys and hides access-point keys, recounting visible rows and opening the
    ''' first visible ID cell for editing; with the selector hidden the count stays 0 and
    ''' change/delete are disabled.
    ''' </summary>
    Public Sub typeKey_Control_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles typeKey_Control.Click
        Dim i As Integer
        Dim okCell As Boolean = False
        maxOrdNumRowOnScreen = 0
        If grpTypeKey.Visible Then
            For i = 0 To keysZone.RowCount - 1 Step 1
                If keysZone.Item(4, i).Value = "Точка Доступа" Then
                    keysZone.Rows(i).Visible = False
                Else
                    maxOrdNumRowOnScreen += 1
                    keysZone.Rows(i).Visible = True
                    If Not okCell Then
                        keysZone.CurrentCell = keysZone.Item(5, i)
                        keysZone.BeginEdit(True)
                        okCell = True
                    End If
                End If
            Next
        End If

        If maxOrdNumRowOnScreen = 0 Then
            changeKey.Enabled = False
            btnDelKey.Enabled = False
        Else
            changeKey.Enabled = True
            btnDelKey.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Mirror of typeKey_Control_Click: hides "Управления" rows and shows the others.
    ''' </summary>
    Public Sub typeKey_PointAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles typeKey_PointAccess.Click
        Dim i As Integer
        Dim okCell As Boolean = False
        maxOrdNumRowOnScreen = 0
        If grpTypeKey.Visible Then
            For i = 0 To keysZone.RowCount - 1 Step 1
                If keysZone.Item(4, i).Value = "Управления" Then
                    keysZone.Rows(i).Visible = False
                Else
                    maxOrdNumRowOnScreen += 1
                    keysZone.Rows(i).Visible = True
                    If Not okCell Then
                        keysZone.CurrentCell = keysZone.Item(5, i)
                        keysZone.BeginEdit(True)
                        okCell = True
                    End If
                End If
            Next
        End If

        If maxOrdNumRowOnScreen = 0 Then
            changeKey.Enabled = False
            btnDelKey.Enabled = False
        Else
            changeKey.Enabled = True
            btnDelKey.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes by the КодКлюча in column 0 of the current row; the row
    ''' and both counters change only when DelKey returns 0.
    ''' </summary>
    Private Sub btnDelKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelKey.Click
        Dim dKey As String = ""
        Dim nListCod As UInteger = 0

        Dim answer As MsgBoxResult = MsgBox("ВНИМАНИЕ!  При удалении ключа, его параметры будут удалены из базы и восстановить их будет невозможно!     Продолжить удаление ключа?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Внимание!")


        If ((answer = MsgBoxResult.Cancel)) Then Exit Sub

        ' Checked after the dialog, so an empty grid still shows the warning before doing nothing.
        If keysZone.RowCount = 0 Then Exit Sub

        nListCod = keysZone.Item(0, keysZone.CurrentRow.Index).Value

        Dim ret As Integer
        ret = dataIO_DB.DelKey(nListCod)
        If ret = 0 Then
            keysZone.Rows.Remove(keysZone.CurrentRow)
            maxOrdNumRowOnScreen -= 1
            maxNumInDev -= 1
        End If

        If maxOrdNumRowOnScreen = 0 Then
            changeKey.Enabled = False
            btnDelKey.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' isExitEditRowK is set before the zero-count exit, so it stays set even when no edit starts.
    ''' </summary>
    Private Sub changeKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeKey.Click
        isExitEditRowK = True
        If maxOrdNumRowOnScreen = 0 Then Exit Sub
        isPressNewKey = False
        changeKey.Enabled = False
        btnDelKey.Enabled = False
        newKey.Enabled = False
        okEditKey.Enabled = True
        cancelEditKey.Enabled = True
        ' Saves owner and ID so cancel can restore them and OK can tell whether anything changed.
        recTablKeys(0) = keysZone.Item(3, keysZone.CurrentRow.Index).Value
        recTablKeys(1) = keysZone.Item(5, keysZone.CurrentRow.Index).Value
        keysZone.Columns.Item(3).ReadOnly = False
        keysZone.Columns.Item(5).ReadOnly = False
        keysZone.CurrentCell = keysZone.Item(keysZone.CurrentCell.ColumnIndex, keysZone.CurrentRow.Index)
        keysZone.BeginEdit(True)

        If grpTypeKey.Visible Then grpTypeKey.Enabled = False
        ' pressChange with isPressBtnInput True lets hex letters through and keeps the raw ID,
        ' with isPressNewKey False routing OK to UPDATE.
        attribPressInputOrCodePortal = pressChange
        isPressBtnInput = True
    End Sub

    ''' <summary>
    ''' Only prepares the choice of entry method; no row exists until inputValueKey or
    ''' inputCodePortal is pressed, and clearing isPressInput/isPressReadKey means a cancel now
    ''' removes nothing.
    ''' </summary>
    Private Sub newKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newKey.Click
        isPressReadKey = False
        isPressInput = False
        inputCodePortal.Enabled = True
        nTKeySelect = 0
        If maxOrdNumRowOnScreen > 0 Then
            If keysZone.RowCount > 0 Then
                ' Takes the first selected row, which the code expects to exist whenever visible
                ' rows do.
                nTKeySelect = keysZone.SelectedRows(0).Index
            End If
        End If

        isPressNewKey = True
        cancelEditKey.Enabled = True
        changeKey.Enabled = False
        btnDelKey.Enabled = False
        newKey.Enabled = False
        inputValueKey.Visible = True
        inputCodePortal.Visible = True
        If grpTypeKey.Visible Then grpTypeKey.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears isExitEditRowK first so row validation no longer holds the cursor while rows are
    ''' removed or the cell moves.
    ''' </summary>
    Private Sub cancelEditKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cancelEditKey.MouseDown
        attribPressInputOrCodePortal = 0
        isExitEditRowK = False
        If isPressNewKey Then
            If isPressReadKey Or isPressInput Then
                If isPressReadKey Then
                Else
                    ' Removes the selected row, which is the row appended by the input handler
                    ' when that row is selected; maxOrdNumRowOnScreen was not raised for it, so no
                    ' decrement is needed.
                    keysZone.Rows.RemoveAt(keysZone.SelectedRows(0).Index)
                End If
                If maxOrdNumRowOnScreen > 0 Then
                    keysZone.CurrentCell = keysZone.Item(keysZone.CurrentCell.ColumnIndex, nTKeySelect)
                End If
            End If
        Else
            ' A change edit is rolled back by writing back the saved owner and ID.
            keysZone.Item(3, keysZone.CurrentRow.Index).Value = recTablKeys(0)
            keysZone.Item(5, keysZone.CurrentRow.Index).Value = recTablKeys(1)
        End If
        newKey.Enabled = True
        If maxOrdNumRowOnScreen > 0 Then
            If keysZone.RowCount > 0 Then
                changeKey.Enabled = True
                btnDelKey.Enabled = True
            End If
        End If
        okEditKey.Enabled = False
        cancelEditKey.Enabled = False
        inputValueKey.Visible = False
        inputCodePortal.Visible = False
        readValueKey.Visible = False
        inputValueKey.Enabled = True
        If grpTypeKey.Visible Then grpTypeKey.Enabled = True
        ' Owner and ID columns return to read-only, closing the edit.
        keysZone.Columns.Item(3).ReadOnly = True
        keysZone.Columns.Item(5).ReadOnly = True

        isExitEditRowK = False

    End Sub

    'кода-портал начало

    Private Function transCodePortal(ByVal inSrt_ As String) As String
        ' Turns a typed ID into a portal ID: it keeps at most 10 characters, pads an odd length
        ' with "f", swaps each character pair, fills up to five pairs with "ff" and appends "01".
        ' Example: "12345" becomes "12345f", then "2143f5", then "2143f5ffff01". A non-empty input
        ' always yields 12 characters; empty input returns the 20-"f" default.
        Dim codePortal_ As String = "ffffffffffffffffffff"
        Dim retCodePortal_ As String = ""
        Dim i As Integer
        Dim j As Integer

        If inSrt_.Length > 10 Then
            inSrt_ = Mid(inSrt_, 1, 10)
        End If

        If inSrt_.Length > 0 Then
            ' Padding makes the length even so every character belongs to a pair.
            If inSrt_.Length Mod 2 > 0 Then
                inSrt_ &= "f"
            End If
            ' Pair i sits at positions 2i−1 and 2i; the second character is appended first, which
            ' swaps the pair.
            For i = 1 To inSrt_.Length \ 2 Step 1
                retCodePortal_ &= Mid(inSrt_, i * 2, 1)
                retCodePortal_ &= Mid(inSrt_, i * 2 - 1, 1)
            Next

            ' Fills the pairs that are missing so the result always has five pairs before the "01"
            ' suffix.
            If inSrt_.Length \ 2 < 5 Then
                For j = inSrt_.Length \ 2 + 1 To 5 Step 1
                    retCodePortal_ &= "ff"
                Next
            End If
            codePortal_ = retCodePortal_ & "01"
        Else
            Return codePortal_
        End If
        Return (codePortal_)
    End Function

    Private Sub okEditKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles okEditKey.MouseDown
        Dim ownerKeyS As String
        Dim codeKeyS As String
        Dim idKeyCodePortalS As String

        Dim isCodeKeyIn_ As Boolean
        Dim sql As String = ""
        Dim nTKeyS As Integer = 0
        Dim typeKeyS_ As Integer
        Dim codeZoneS As Integer
        Dim codeSectionS As Integer = 0
        Dim numInListS As Integer
        Dim codeUserS As Integer = 0
        Dim nListCodS As Integer
        Dim nNumS As Integer
        Dim reader As OleDbDataReader

        Dim isLetSymb_ As Boolean
        Dim isEngLowLetSymb_ As Boolean
        Dim isEngUpLetSymb_ As Boolean
        Dim countOwnKey As Integer = 0
        Dim countSameKey As Integer = 0
        idKeyCodePortalS = "0"

        Dim comStr As String = ""


        ' The 12-character rule applies to manual input and to changes of keys without a portal
        ' ID; portal entries are exempt because transCodePortal produces its own length.
        If attribPressInputOrCodePortal = pressInput Or (attribPressInputOrCodePortal = pressChange And keysZone.Item(6, keysZone.CurrentRow.Index).Value = "0") Then
            If keysZone.Item(5, keysZone.CurrentRow.Index).Value.Length < 12 Then
                MsgBox("ВНИМАНИЕ!  Длина ключа должна быть ровно 12 символов.", MsgBoxStyle.Question, "Длина ключа слишком мала!")
                Exit Sub
            End If
        End If

        ' Counts keys in this device with the same ID; single quotes are doubled to keep the
        ' string literal intact.
        comStr = "Select count(Ключи.КодКлюча) FROM Ключи WHERE (Ключи.ИД_КЛЮЧА='" & Replace(keysZone.Item(5, keysZone.CurrentRow.Index).Value & "", "'", "''")
        comStr = comStr & "') and Ключи.КодЗоны in (SELECT Зоны.КодЗоны FROM Зоны WHERE Зоны.КодПрибора=" & codeDev.ToString() & " )"
        reader = dataIO_DB.MakeQuery(comStr)

        countSameKey = 0
        If reader.Read Then
            countSameKey = reader.GetInt32(0)


        End If
        reader.Close()

        ' During a change (entry buttons hidden) with the ID unchanged, one match is the row
        ' itself. Example: unchanged ID gives count 1 > 1, false, so it passes; a new key whose ID
        ' exists gives 1 > 0 and is rejected.
        If Not inputValueKey.Visible And recTablKeys(1) = keysZone.Item(5, keysZone.CurrentRow.Index).Value Then
            countOwnKey = 1
        Else
            countOwnKey = 0
        End If
        If countSameKey > countOwnKey Then
            MsgBox("Внимание! Ключ уже используется в приборе! Пожалуйста, введите другой ключ или нажмите 'Отменить' .", MsgBoxStyle.Information, "Внимание! Ключ уже используется!")
            Exit Sub
        End If

        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok

        codeKeyS = Trim(keysZone.Item(5, keysZone.CurrentRow.Index).Value)

        ' минимальная проверка на правильность символов в ИД ключа

        If codeKeyS Is Nothing Then
            codeKeyS = ""
        End If

        Dim s As String = ""
        Dim i_ As Integer
        isCodeKeyIn_ = False
        s = ""


        ' Each character must be a digit, or A–F/a–f for input and change; in portal mode the
        ' letter flags are forced True, so only digits pass. Example: "12ab" is accepted via input
        ' but rejected at 'a' via portal.
        For i_ = 1 To Len(codeKeyS)
            s = Mid(codeKeyS, i_, 1)
            isLetSymb_ = s Like "[!0-9]"  '  не число
            isEngUpLetSymb_ = s Like "[!A-F]"
            isEngLowLetSymb_ = s Like "[!a-f]"

            If Not isPressBtnInput Then
                isEngUpLetSymb_ = True
                isEngLowLetSymb_ = True
            End If

            If (isLetSymb_ And isEngUpLetSymb_ And isEngLowLetSymb_) Then
                MsgBox("Внимание! ИД ключа содержит посторонние символы!", MsgBoxStyle.OkOnly, "")
                Return
            End If
        Next i_


        ' Portal mode: the converted value is shown and written to cell 6 of the last row, the one
        ' inputCodePortal_Click appended.
        If Not isPressBtnInput Then
            codeKeyS = transCodePortal(codeKeyS)

            idKeyCodePortal.Text = codeKeyS
            idKeyCodePortalS = codeKeyS
            idKeyCodePortal.Visible = True
            lbIdKeyCodePortal.Visible = True
            keysZone.Rows(keysZone.Rows.Count - 1).Cells(6).Value = idKeyCodePortalS


        Else
            ' For input or change, a row that already has a portal ID gets it recomputed from the
            ' new ID; otherwise "0" is stored.
            idKeyCodePortalS = "0"
            If Not (keysZone.Rows(keysZone.CurrentRow.Index).Cells(6).Value = "0" Or keysZone.Rows(keysZone.CurrentRow.Index).Cells(6).Value = "") Then
                idKeyCodePortalS = transCodePortal(codeKeyS)

                keysZone.Rows(keysZone.CurrentRow.Index).Cells(6).Value = idKeyCodePortalS
                idKeyCodePortal.Text = idKeyCodePortalS
            End If

        End If

        newKey.Enabled = True
        okEditKey.Enabled = False
        cancelEditKey.Enabled = False
        inputValueKey.Visible = False
        inputCodePortal.Visible = False
        readValueKey.Visible = False
        inputValueKey.Enabled = True

        ' With an empty grid it only re-enables the type selector and exits without saving.
        If (keysZone.RowCount > 0) Then
            changeKey.Enabled = True
            btnDelKey.Enabled = True
        Else
            If grpTypeKey.Visible Then
                grpTypeKey.Enabled = True
            End If
            Exit Sub
        End If

        keysZone.Columns.Item(3).ReadOnly = True
        keysZone.Columns.Item(5).ReadOnly = True


        Dim nTS As Integer = keysZone.CurrentRow.Index
        ' Type comes from the column-4 text; zone is PrjConstants.codeZonePublic, while section
        ' and user are always 0.
        typeKeyS_ = 1 ' 0 - ключ управления, 1 - ключ доступа
        If keysZone.Item(4, nTS).Value = "Управления" Then typeKeyS_ = 0
        codeZoneS = PrjConstants.codeZonePublic
        codeSectionS = 0
        codeUserS = 0

        ownerKeyS = keysZone.Item(3, nTS).Value
        codeKeyS = keysZone.Item(5, nTS).Value
        nNumS = keysZone.Item(0, nTS).Value

        ' The incremented visible count becomes НомерКлючаВСистеме and maxNumInDev becomes
        ' НомерКлючаВПриборе.
        If isPressNewKey Then
            maxOrdNumRowOnScreen += 1

            sql = "INSERT INTO Ключи ( НомерКлючаВСистеме, НомерКлючаВПриборе, ТипКлюча,  ИД_КЛЮЧА, ИД_КЛЮЧА_ПОРТАЛ, ФИО, КодЗоны, КодРаздела, КодПользователя ) VALUES ( " _
                   & maxOrdNumRowOnScreen.ToString() & ", " & maxNumInDev.ToString() & ", " & typeKeyS_.ToString() & ", '" & Replace(codeKeyS, "'", "''") & "', '" & idKeyCodePortalS & "', '" & Replace(ownerKeyS, "'", "''") & "', " _
                   & codeZoneS.ToString() & ", " & codeSectionS.ToString() & ", " & codeUserS.ToString() & ");"

            dataIO_DB.ExecuteQuery(sql)
            ' код нового ключа - для его изменения и удаления в этом окне
            Dim newCode As OleDb.OleDbDataReader = dataIO_DB.MakeQuery("SELECT @@IDENTITY")
            If newCode.Read() Then keysZone.Item(0, nTS).Value = newCode.GetInt32(0)
            newCode.Close()

            changeKey.Enabled = True
            btnDelKey.Enabled = True
        Else

            ' UPDATE runs only if owner or ID differ from the saved values; system and device
            ' numbers are re-read from columns 1 and 2, and the row is matched by КодКлюча from
            ' column 0.
            If recTablKeys(0) <> ownerKeyS Or recTablKeys(1) <> codeKeyS Then


                nListCodS = CInt(keysZone.Item(1, nTS).Value)
                numInListS = CInt(keysZone.Item(2, nTS).Value)

                sql = "UPDATE Ключи SET Ключи.НомерКлючаВСистеме = " & nListCodS.ToString() & " , Ключи.НомерКлючаВПриборе =" & numInListS.ToString() _
                    & " , Ключи.ТипКлюча = " & typeKeyS_.ToString() & ", Ключи.ИД_КЛЮЧА = '" & Replace(codeKeyS, "'", "''") & "', Ключи.ИД_КЛЮЧА_ПОРТАЛ= '" & idKeyCodePortalS _
                    & "', Ключи.ФИО = '" & Replace(ownerKeyS, "'", "''") & "', Ключи.КодЗоны = " _
                   & codeZoneS.ToString() & ", Ключи.КодРаздела = " & codeSectionS.ToString() & ", Ключи.КодПользователя = " & codeUserS.ToString() _
                   & " WHERE Ключи.КодКлюча = " & nNumS.ToString()

                dataIO_DB.ExecuteQuery(sql)

            End If

        End If


        If grpTypeKey.Visible Then
            grpTypeKey.Enabled = True
        End If

        isExitEditRowK = False
    End Sub


    ''' <summary>
    ''' During any edit (inputValueKey or changeKey disabled), leaving the row is cancelled while
    ''' isExitEditRowK is True.
    ''' </summary>
    Private Sub keysZone_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles keysZone.RowValidating

        If Not inputValueKey.Enabled Or Not changeKey.Enabled Then
            e.Cancel = isExitEditRowK
        End If

    End Sub

    ' The grid keeps an edited key's row as .NET does (PrjConstants.KeepRowOnCancel).
    Private Sub keysZone_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles keysZone.CurrentCellChanged
        KeepRowOnCancel(keysZone, AddressOf keysZone_RowValidating)
    End Sub

    ''' <summary>
    ''' Same as inputValueKey_Click_1 except isPressBtnInput is False (digits only, converted by
    ''' transCodePortal), the mode is pressCodePortal (no length check) and the button disables
    ''' itself until newKey re-enables it.
    ''' </summary>
    Private Sub inputCodePortal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inputCodePortal.Click
        attribPressInputOrCodePortal = pressCodePortal
        lbIdKeyCodePortal.Visible = True
        idKeyCodePortal.Visible = True
        Dim sql As String = ""
        isPressBtnInput = False
        sql = " SELECT Ключи.НомерКлючаВПриборе " & _
               "FROM Ключи where Ключи.КодЗоны in (SELECT Зоны.КодЗоны FROM Зоны WHERE КодПрибора = " & codeDev.ToString() & ") " & _
               "ORDER BY Ключи.НомерКлючаВПриборе"

        isPressReadKey = False
        isPressInput = True
        inputValueKey.Enabled = False
        readValueKey.Enabled = False
        okEditKey.Enabled = True
        cancelEditKey.Enabled = True
        keysZone.Rows.Add()
        keysZone.Item(1, keysZone.RowCount - 1).Value = maxOrdNumRowOnScreen + 1
        maxNumInDev = dataIO_DB.MinNumForDevice(sql).ToString
        keysZone.Item(2, keysZone.RowCount - 1).Value = maxNumInDev
        keysZone.Item(3, keysZone.RowCount - 1).Value = " "
        If typeKey_Control.Checked Then
            keysZone.Item(4, keysZone.RowCount - 1).Value = "Управления"
        Else
            keysZone.Item(4, keysZone.RowCount - 1).Value = "Точка Доступа"
        End If
        keysZone.Item(5, keysZone.RowCount - 1).Value = "000000000000"
        keysZone.Columns.Item(3).ReadOnly = False
        keysZone.Columns.Item(5).ReadOnly = False
        keysZone.CurrentCell = keysZone.Item(5, keysZone.RowCount - 1)
        keysZone.BeginEdit(True)
        isExitEditRowK = True
        inputCodePortal.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads the first selected row rather than the entering row index, and does nothing when no
    ''' row is selected; a portal ID of "0" or empty hides the portal label and box.
    ''' </summary>
    Private Sub keysZone_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles keysZone.RowEnter

        Dim nt As Integer

        If keysZone.SelectedRows.Count > 0 Then
            nt = keysZone.SelectedRows(0).Index

            If Not (keysZone.Rows(nt).Cells(6).Value = "0" Or keysZone.Rows(nt).Cells(6).Value = "") Then
                idKeyCodePortal.Text = keysZone.Rows(nt).Cells(6).Value
                idKeyCodePortal.Visible = True
                lbIdKeyCodePortal.Visible = True
            Else
                idKeyCodePortal.Visible = False
                lbIdKeyCodePortal.Visible = False
            End If
        End If
    End Sub


    'кода-портала кода-портала конец

End Class
