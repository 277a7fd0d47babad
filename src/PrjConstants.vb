''' <summary>
''' The project's shared constants and the globals through which the main window and its dialogs
''' hand values to each other.
''' </summary>
Public Module PrjConstants
    Public connProviderConfig As String

    ' 0..2: the older panels (2, 4 and 8 zones); 3..5: the newer ones (2, 4 and 8 zones).
    Public ReadOnly typesDevice() As String = {"ВС-ПК2 GSM", "ВС-ПК4 GSM", "ВС-ПК8 GSM", "MIRAVIO – ДОМ  GSM – В2", "MIRAVIO – ДОМ  GSM – В4", "MIRAVIO – ДОМ  GSM – В8"}
    Public ReadOnly typesZone() As String = {"Охранная", "Охранная - Точка доступа", "Пожарная", "Технологическая", "Неиспользуемая"}
    Public ReadOnly typesDivision() As String = {"Охранный", "Охранный - Точка доступа", "Пожарный", "Технологический", "Неиспользуемый"}
    ' The stored type codes of divisions and zones; the index into typesZone and typesDivision.
    Public ReadOnly typeDivAndZone() As UInteger = {0UI, 1UI, 2UI, 3UI, 4UI}
    ' The columns of the eight event groups in the dial-out phones table.
    Public ReadOnly indGrTelCall() As Integer = {3, 4, 5, 6, 7, 8, 9, 10}
    ' (relay, 0): the default type of relays 1..3.
    Public ReadOnly releDefault(,) As UInteger = {{1UI, 0UI}, {0UI, 0UI}, {10UI, 0UI}}

    ' Relay types.
    Public Const constTRele_Trevoga As Integer = 0
    Public Const constTRele_Fire As Integer = 1
    Public Const constTRele_TECH As Integer = 3
    Public Const constTRele_MSK As Integer = 10
    Public Const constTRele_AltLogic As Integer = 11
    Public Const constTRele_UnknownMegaG As Integer = 13
    Public Const constTRele_DIST As Integer = 20

    ' Zone types as GetTypeZones gives them.
    Public Const constTZone_OPS As Integer = 0
    Public Const constTZone_Off As Integer = 1
    Public Const constTZone_Fire As Integer = 2
    Public Const constTZone_Tech As Integer = 3
    Public Const constTZone_UnknownMegaG As Integer = 4
    Public Const constTZone_Debug As Integer = 5

    ' Buttons that close a child dialog: 0 Change, 1 Cancel, 2 Apply, 3 Defaults.
    Public Const constEBttnPrsExtForm_Ch As Integer = 0
    Public Const constEBttnPrsExtForm_Ok As Integer = 2
    Public endBttnPrsExtForm As Integer = -1

    Public checkPointAccess As Boolean
    Public isAltLogicRele As Boolean
    Public isDoubleReleAccess As Boolean
    Public codeZonePublic As Integer
    Public numZoneForExtrPar As Integer
    Public passwordDeviceInDB As String
    Public globMaskRele1 As UInteger
    Public globMaskRele2 As UInteger
    Public globMaskRele3 As UInteger

    ' The keys of a zone for the Keys form: every key of an access point, the control keys of an
    ' alarm zone. The zone code is the parameter.
    Public Const sSelKeysZone As String = "SELECT КодКлюча, НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ТипКлюча, ИД_КЛЮЧА, ИД_КЛЮЧА_ПОРТАЛ FROM Ключи WHERE КодЗоны = ? ORDER BY ТипКлюча, НомерКлючаВСистеме"
    Public Const sSelAlarmKeysZone As String = "SELECT КодКлюча, НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ТипКлюча, ИД_КЛЮЧА, ИД_КЛЮЧА_ПОРТАЛ FROM Ключи WHERE КодЗоны = ? AND ТипКлюча = 0 ORDER BY НомерКлючаВСистеме"

    ' Mono raises no RowValidating, where .NET keeps the current cell in a row whose RowValidating
    ' cancels: a current cell that leaves such a row is put back, with its selection, once the move
    ' is over. Called by a grid's CurrentCellChanged with its RowValidating handler; the grid's Tag
    ' holds its last current cell; tableCellPutBack, the grid whose cell is being put back.
    Public tableCellPutBack As DataGridView
    Public Sub KeepRowOnCancel(ByVal table As DataGridView, ByVal rowValidating As Action(Of Object, DataGridViewCellCancelEventArgs))
        Dim left As DataGridViewCell = TryCast(table.Tag, DataGridViewCell)
        If tableCellPutBack Is table Then Exit Sub
        If left IsNot Nothing AndAlso table.CurrentCell IsNot Nothing AndAlso left.DataGridView Is table AndAlso left.RowIndex <> table.CurrentCell.RowIndex Then
            Dim args As New DataGridViewCellCancelEventArgs(left.ColumnIndex, left.RowIndex)
            rowValidating(table, args)
            If args.Cancel Then
                tableCellPutBack = table
                table.BeginInvoke(New Action(Sub()
                                                 table.ClearSelection()
                                                 table.Rows(left.RowIndex).Selected = True
                                                 table.CurrentCell = left
                                                 tableCellPutBack = Nothing
                                             End Sub))
                Exit Sub
            End If
        End If
        table.Tag = table.CurrentCell
    End Sub
End Module
