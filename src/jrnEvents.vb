Public Class jrnEvents
    'локальная переменная для хранения пути до устройства
    Dim pathToFile As String = ""

    Private Sub jrnEvents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' i stays 0, so the caret ends at the start of the log.
        Dim i As Integer = 0          'Для счёта переносов строки между частным
        'Подхватываем путь до устройства
        pathToFile = mainFormVS.getPathToDeviceVSPKGSM
        'Проверяем наличие файла, и если его не было, то создаём его
        If (pathToFile = "") Then
            MsgBox("Внимание! Прибор не подключён! Перед началом работы с прибором, подключите его.", MsgBoxStyle.Critical, "Внимание!")
            ' Return stops the rest of Load from running once the window is closed.
            Me.Close()
            Return
        End If
        ' Only when LOG.TXT is missing: an empty GET-INF.TXT is written to the device, and the
        ' modal wait window blocks until it closes. Dispose releases the handle File.Create keeps
        ' open.
        If Not File.Exists(pathToFile & "LOG.TXT") Then
            If (File.Exists(pathToFile & "GET-INF.TXT")) Then
                File.Delete(pathToFile & "GET-INF.TXT")
            End If
            File.Create(pathToFile & "GET-INF.TXT").Dispose()
            Dim objfrmWaitRestartDevice As WaitRestartDevice = New WaitRestartDevice
            objfrmWaitRestartDevice.Label2.Text = "   Выполняется создание журнала событий."
            objfrmWaitRestartDevice.Label3.Text = "Не отключайте прибор от компьютера!"
            objfrmWaitRestartDevice.ShowDialog()
        End If

        ShowDataOnScreen()

        'ветка успешного сноса данных на экран
        Me.RichTextBox1.SelectionStart = i
    End Sub

    Private Sub ShowDataOnScreen()
        'Задаем имя файла
        OpenFileDialog1.FileName = "LOG.TXT"
        'Задаем расширение файла по умолчанию
        OpenFileDialog1.DefaultExt = "txt"
        'Определяем фильтр, чтобы выводились в Диалоге только файлы с расширением TXT
        OpenFileDialog1.Filter = "Text files (*.txt)|*.txt"
        OpenFileDialog1.InitialDirectory = pathToFile


        Dim temporaryString As String = ""
        RichTextBox1.Clear()
        Try
            ' The dialog only holds the folder and file name; the text is read as Windows-1251 so
            ' Cyrillic shows correctly.
            Using sr As New StreamReader(OpenFileDialog1.InitialDirectory + "\" + _
                    OpenFileDialog1.FileName, _
                    System.Text.Encoding.GetEncoding(1251))

                Do
                    temporaryString = sr.ReadLine()
                    If temporaryString Is Nothing Then Exit Do
                    ' Each line ends with a line break so the box keeps the lines apart.
                    RichTextBox1.AppendText(temporaryString & vbCrLf)
                Loop
            End Using
        Catch ex As Exception
            ' Any read failure closes the window, including after Refresh.
            MsgBox("Прибор не подключён (или ошибка чтения файла)! ", MsgBoxStyle.Critical, "Внимание!")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' GET-INF.TXT is written again, the wait window blocks until it closes, and only then is the
    ''' log reread.
    ''' </summary>
    Private Sub refreshJrnEvnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshJrnEvnt.Click
        'Вписываем прочтение прибора в файл
        mainFormVS.WriteNewFile(pathToFile, "GET-INF.TXT", "           ДЛЯ ПРОЧТЕНИЯ ЖУРНАЛА СОБЫТИЙ ПРИБОРА, УКАЖИТЕ ПУТЬ ДО НЕГО. ")


        'Выводим окно ограничения на действия юзера (читаем конфигурацию прибора...)

        Dim ObjFrmWaitRestartDevice As WaitRestartDevice = New WaitRestartDevice
        ObjFrmWaitRestartDevice.Label2.Text = "Выполняется чтение журнала событий прибора."
        ObjFrmWaitRestartDevice.Label3.Text = "Не отключайте прибор от компьютера!"
        ObjFrmWaitRestartDevice.ShowDialog()
        ObjFrmWaitRestartDevice.Dispose()

        'после успешного прочтения - перевыводим данные на экран
        ShowDataOnScreen()

    End Sub

    Private Sub RichTextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDown

    End Sub

    Private Sub КопироватьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КопироватьToolStripMenuItem.Click
        'Копирование выделенного текста из окна в буфер обмена
        Me.RichTextBox1.Copy()
    End Sub


End Class
