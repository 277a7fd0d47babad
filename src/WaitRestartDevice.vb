''' <summary>
''' Waits for the device to come back by checking, on each timer tick, for CFG\SAVE.TXT under the
''' device path read at load. resWork tells the caller the outcome: 1 once the file appears, 222
''' when maxTick ticks pass without it, and 123 if no device path was found.
''' </summary>
Public Class WaitRestartDevice

    Private pathToFile As String = ""

    Private calcTick As Integer = 0

    Private Const maxTick As Integer = 30

    Public resWork As Integer = 123

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim pathToFileRead As String = pathToFile & "CFG\SAVE.TXT"

        If (System.IO.File.Exists(pathToFileRead) = True) Then
            resWork = 1
            Timer1.Enabled = False
            Me.Close()
        Else
            resWork = 222
            calcTick += 1
            If (calcTick = maxTick) Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub WaitRestartDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pathToFile = mainFormVS.getPathToDeviceVSPKGSM()

        ' Closing here means the timer never starts, so resWork keeps 123.
        If (pathToFile = "") Then
            MsgBox("Внимание! Прибор не подключён! Перед началом работы с прибором, подключите его.", MsgBoxStyle.Critical, "Внимание!")
            Me.Close()
        Else
            Timer1.Enabled = True
            calcTick = 0
        End If

    End Sub


End Class
