Imports System.IO.Path
Imports VCPCGSM_2.PrjConstants


Partial Public Class mainFormVS
    Inherits System.Windows.Forms.Form

  '================================= Список дисков системы ================================================================            
    Function ListAllDrives() As String()
        '===================================  Получение списка дисков в системе =================================================
        Return Directory.GetLogicalDrives() '******** список логических дисков
    End Function
    '============================== Проверка версии программ секций прибора и ПК, прочитанных с БД конфигураций ==============================
    Function checkVERAndREVConfig(ByVal arrParam As Byte()) As String
        Dim result As String = ""
        ' arrParam(0) holds the GSM section version and arrParam(4) the PC section version, so the
        ' array needs at least five bytes. The first mismatch is returned at once; an empty string
        ' means both versions match.
        If configDataDevice.sectionGSM.headGSM.sver <> arrParam(0) Then
            result = "Несовпадение версии программы секции GSM."
            Return result
        End If
        If configDataDevice.sectionPK.headPK.SVER <> arrParam(4) Then
            result = "Несовпадение версии программы секции ПК."
            Return result
        End If
        If result.Length > 0 Then
            result = " Внимание! Выбирите другую конфигурацию для чтения. " & result
        End If
        Return result
    End Function
    '================== Для теста в отладочном режиме =========================
    Function getPathToDeviceVSPKGSM()
        Dim drive As String = ""
        Dim drivesSystem() As String
        Dim driveInfo As DriveInfo

        drivesSystem = ListAllDrives()

        For Each drive In drivesSystem

            driveInfo = FileIO.FileSystem.GetDriveInfo(drive)
            ' VolumeLabel throws on a drive that is not ready, such as an empty card reader, so
            ' readiness is checked first.
            If driveInfo.IsReady Then
                ' The first ready drive whose label equals seekingLabel wins.
                ' Under Mono a drive is a mount point named after the label, given without the separator.
                If driveInfo.VolumeLabel = seekingLabel Or GetFileName(drive.TrimEnd(DirectorySeparatorChar)) = seekingLabel Then
                    Return drive.TrimEnd(DirectorySeparatorChar) & DirectorySeparatorChar
                End If
            End If
        Next
        ' An empty string tells the caller that no drive carries the label.
        Return ""
    End Function

    '=====================================Составление списка номеров зон для заполнения столбца c именами зон секции приборов при выборе номеров зон ===============================================
    Private Sub ListNumZoneForTelephCall(ByVal numRow As Integer, _
                                                      ByVal listNumbersZone() As String)
        Dim z As Integer

        Dim comboCell As DataGridViewComboBoxCell
        '' составление списка номеров ШС   для TXCtrlNumZone varCbox
        ' Column 12 must hold a combo cell here, or the conversion from DataGridViewCell fails.
        comboCell = tableTel_GrpEvents.Rows(numRow).Cells(12)
        If (comboCell.Items.Count > 0) Then
            ' Count is read once when the loop starts, and index 0 is removed each pass, so the
            ' list is emptied before the zone numbers are added.
            For z = 0 To comboCell.Items.Count - 1
                comboCell.Items.Remove(comboCell.Items(0))
            Next
        End If

        For z = 0 To listNumbersZone.Length - 1

            comboCell.Items.AddRange(New Object() {listNumbersZone(z)})

        Next

    End Sub
    '================== Проверка раздела на содержание привязанных к нему зон ========================
    Private Function IsEmptyDivision(ByVal numDivision As Integer) As Boolean
        Dim k As Integer
        For k = 0 To tableZones.RowCount - 1

            ' Column 5 holds the zone's division number as text, so the number is compared as a
            ' string.
            If tableZones.Item(5, k).Value = numDivision.ToString() Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Function DelNumDivisionInTZones(ByVal numDivision As Integer) As Boolean
        Dim i As Integer
        Try
            For i = 0 To tableZones.RowCount - 1
                If tableZones.Item(5, i).Value = numDivision.ToString() Then
                    ' "-" marks a zone that belongs to no division.
                    tableZones.Item(5, i).Value = "-"
                End If
            Next
        Catch ex As Exception
            MsgBox(" Сбой программы при откреплении зон от раздела! ", MsgBoxStyle.Exclamation, Nothing)
            Return False
        End Try

        Return True
    End Function
    '=========================================  Получение пути к базе данных и настроечным параметрам ===========================================
    Private Sub GetPathToDB(ByRef pathToDB_ As String, _
                            ByRef pathToCopyDB_ As String, _
                            ByRef pathToHelp_ As String)
        Dim path As String
        Dim posSlash As Integer = 0
        path = Replace(My.Application.Info.DirectoryPath, "/", "\")           '******** путь к директории программы
        posSlash = InStrRev(path, "\")
        ' Drops the last three folders from the program directory, so "C:\Prog\App\bin\Debug"
        ' becomes "C:\Prog". A path with fewer folders stops at its root ("C:\App" becomes "C:").
        If posSlash > 0 Then path = Mid(path, 1, posSlash - 1)
        posSlash = InStrRev(path, "\")
        If posSlash > 0 Then path = Mid(path, 1, posSlash - 1)
        posSlash = InStrRev(path, "\")
        If posSlash > 0 Then path = Mid(path, 1, posSlash - 1)

        ' The database and its temporary copy sit side by side in DB_DOM under that trimmed
        ' folder.
        pathToCopyDB_ = path & "\" & dirNameDB & "\" & fileNameCopyDB
        pathToHelp_ = path
        pathToDB_ = path & "\" & dirNameDB & "\" & fileNameDB
    End Sub
    '=========================================  Настройка интерфейса при отсутствии приборов ===========================================

    Private Sub BlockButtonForNoDevices()
        btnChgDevice.Enabled = False
        btnExtraDevices.Enabled = False
        btnDelDevice.Enabled = False
        btnDelAllDevice.Enabled = False
        ВыборТактикиToolStripMenuItem.Enabled = False
        ToolStripDropDownButton2.Enabled = False
        ЗаписьПараметровToolStripMenuItem.Enabled = False
        ToolStripButton5.Enabled = False
    End Sub
    Private Sub CreateListTypesDivision(ByVal numRow As Integer, _
                                                           ByVal listTypesDiv() As String)
        ''' *********** Заполнение столбца "Тип раздела" секции разделов по раф 78
        Dim j As Integer
        Dim comboCell As System.Windows.Forms.DataGridViewComboBoxCell

        ' DirectCast requires column 2 of the row to be a combo cell and throws otherwise.
        comboCell = DirectCast(tableDivisions.Rows(numRow).Cells(2), System.Windows.Forms.DataGridViewComboBoxCell)
        If (comboCell.Items.Count > 0) Then
            ' Removing index 0 once per original item clears the old type list before the new one
            ' is loaded.
            For j = 0 To comboCell.Items.Count - 1

                comboCell.Items.Remove(comboCell.Items(0))
            Next
        End If

        For j = 0 To listTypesDiv.Length - 1

            comboCell.Items.AddRange(New Object() {listTypesDiv(j)})

        Next
    End Sub

End Class
