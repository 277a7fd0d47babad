' Edits, for the device selected in the main device grid, how three output relays are tied to
' eight zones. Reles_Load reads the zone types, the relay types and each relay's zone bit mask
' from the database, and shows them as labels and as a 3 by 8 grid of check boxes. Checking a zone
' sets the relay's type from that zone's type and disables zones of other types. BtnChange_Click
' snapshots the state and btnCancel_Click restores it. btnOk_Click reads the relay types back from
' the labels, rebuilds the masks from typesZonesOnRele and writes one UPDATE for the device. The
' arrays typesRele, typesZonesOnRele and enabledZoneOnRele are the state every handler shares, and
' the boxes' Checked and Enabled properties only display it.
Imports VCPCGSM_2.PrjConstants

''' <summary>
''' One instance serves one device; its key is read once at load and reused by the final UPDATE.
''' </summary>
Public Class Reles
  ''' <summary>
  ''' Created in Reles_Load, which runs the reads, and later used by btnOk_Click for the write, so
  ''' Load must have run before Ok.
  ''' </summary>
  Protected dataIO_DB As workWithDB

  Dim firstShow As Boolean = True
  ''' <summary>
  ''' Relay types indexed by relay 0..2. A relay gets its entry back when its last zone is unchecked
  ''' or when a default button resets it.
  ''' </summary>
  Dim defaultTypesRele() As Integer = {1, 0, 10}
  ''' <summary>
  ''' Indices 0..2 hold relay types. After Load, indices 3..5 hold each relay's zone bit mask, with
  ''' bit n standing for zone n+1, so the array from GetRele must have at least six items.
  ''' </summary>
  Dim typesRele() As UInteger = {1, 0, 10}
  ''' <summary>
  ''' Zone types indexed by zone 0..7. Load replaces this array with the result of GetTypeZones,
  ''' which must have at least eight items.
  ''' </summary>
  Dim typesZones() As Integer = {0, 2, 2, 2, 2, 2, 2, 2, 2}
  ''' <summary>
  ''' Snapshot of typesRele(0..2), taken by BtnChange_Click and restored by btnCancel_Click.
  ''' </summary>
  Dim typesSaveNameRele(2) As UInteger
  ''' <summary>
  ''' Snapshot of the Checked states of the three remote-control boxes, restored by btnCancel_Click.
  ''' </summary>
  Dim typesSaveRele(2) As Boolean
  ''' <summary>
  ''' Only relays 0..2 and zones 0..7 are used. btnOk_Click packs each row into the masks
  ''' typesRele(3..5).
  ''' </summary>
  Dim typesZonesOnRele(2, 8) As Boolean   ' Указываются зоны на соорветсвующих реле {numRele, numZone}
  ''' <summary>
  ''' The wanted Enabled state of each zone box. It reaches the screen only through
  ''' ShowEnabledZoneOnRele; the Boolean overload of SetEnabledZoneOnRele bypasses it.
  ''' </summary>
  Dim enabledZoneOnRele(2, 8) As Boolean
  ''' <summary>
  ''' Read back from the boxes themselves in BtnChange_Click, so it also captures boxes that were
  ''' disabled directly. btnCancel_Click copies it into enabledZoneOnRele.
  ''' </summary>
  Dim enabledZoneOnReleCopy(2, 8) As Boolean
  ''' <summary>
  ''' Copy of typesZonesOnRele, taken at Change and restored at Cancel.
  ''' </summary>
  Dim typeSaveZonesOnRele(2, 8) As Boolean   ' Указываются зоны на соорветсвующих реле {numRele, numZone}

  ''' <summary>
  ''' Index 0..7 of the zone column highlighted last, or -1 before any column is entered.
  ''' BacklightRele reads it to clear the old highlight.
  ''' </summary>
  Dim oldBackLightColumn As Integer = -1
  ''' <summary>
  ''' State of relay 2's remote box before the current click; relay 3 has a matching field. Their
  ''' Click handlers use it to force the box off on a second click.
  ''' </summary>
  Dim distCtrlRele2Old As Boolean = False
  Dim distCtrlRele3Old As Boolean = False

  ''' <summary>
  ''' Read at Load from the first cell of the main grid's current row. It is the WHERE value of the
  ''' UPDATE in btnOk_Click.
  ''' </summary>
  Dim codeDevice As UInteger = 0
  ''' <summary>
  ''' Set at Load from the database. When True, relay 2 is locked, and in edit mode the buttons that
  ''' would reset it stay disabled.
  ''' </summary>
  Dim isWorkTermStab As Boolean = False

  ''' <summary>
  ''' Copies one row of typesZonesOnRele into that relay's eight boxes; numRele outside 0..2 does
  ''' nothing. Setting Checked raises no Click, so the zone handlers and their type logic do not
  ''' run.
  ''' </summary>
  Private Sub RefreshZoneOnReleToScreen(ByVal numRele As Integer)
    Select Case numRele
      Case 0
        Me.cbZone1OnRele1.Checked = Me.typesZonesOnRele(0, 0)
        Me.cbZone2OnRele1.Checked = Me.typesZonesOnRele(0, 1)
        Me.cbZone3OnRele1.Checked = Me.typesZonesOnRele(0, 2)
        Me.cbZone4OnRele1.Checked = Me.typesZonesOnRele(0, 3)
        Me.cbZone5OnRele1.Checked = Me.typesZonesOnRele(0, 4)
        Me.cbZone6OnRele1.Checked = Me.typesZonesOnRele(0, 5)
        Me.cbZone7OnRele1.Checked = Me.typesZonesOnRele(0, 6)
        Me.cbZone8OnRele1.Checked = Me.typesZonesOnRele(0, 7)
      Case 1
        Me.cbZone1OnRele2.Checked = Me.typesZonesOnRele(1, 0)
        Me.cbZone2OnRele2.Checked = Me.typesZonesOnRele(1, 1)
        Me.cbZone3OnRele2.Checked = Me.typesZonesOnRele(1, 2)
        Me.cbZone4OnRele2.Checked = Me.typesZonesOnRele(1, 3)
        Me.cbZone5OnRele2.Checked = Me.typesZonesOnRele(1, 4)
        Me.cbZone6OnRele2.Checked = Me.typesZonesOnRele(1, 5)
        Me.cbZone7OnRele2.Checked = Me.typesZonesOnRele(1, 6)
        Me.cbZone8OnRele2.Checked = Me.typesZonesOnRele(1, 7)
      Case 2
        Me.cbZone1OnRele3.Checked = Me.typesZonesOnRele(2, 0)
        Me.cbZone2OnRele3.Checked = Me.typesZonesOnRele(2, 1)
        Me.cbZone3OnRele3.Checked = Me.typesZonesOnRele(2, 2)
        Me.cbZone4OnRele3.Checked = Me.typesZonesOnRele(2, 3)
        Me.cbZone5OnRele3.Checked = Me.typesZonesOnRele(2, 4)
        Me.cbZone6OnRele3.Checked = Me.typesZonesOnRele(2, 5)
        Me.cbZone7OnRele3.Checked = Me.typesZonesOnRele(2, 6)
        Me.cbZone8OnRele3.Checked = Me.typesZonesOnRele(2, 7)
    End Select
  End Sub ' RefreshZoneOnReleToScreen

  ''' <summary>
  ''' Hides and unchecks the three boxes of one zone column for numZone 0..7; other values do
  ''' nothing. It changes only the boxes and leaves typesZonesOnRele as it is.
  ''' </summary>
  Public Sub blockNotUseZone(ByVal numZone As Integer)
    Select Case numZone
      Case 0
        Me.cbZone1OnRele1.Visible = False
        Me.cbZone1OnRele2.Visible = False
        Me.cbZone1OnRele3.Visible = False
      Case 1
        Me.cbZone2OnRele1.Visible = False
        Me.cbZone2OnRele2.Visible = False
        Me.cbZone2OnRele3.Visible = False
      Case 2
        Me.cbZone3OnRele1.Visible = False
        Me.cbZone3OnRele2.Visible = False
        Me.cbZone3OnRele3.Visible = False
      Case 3
        Me.cbZone4OnRele1.Visible = False
        Me.cbZone4OnRele2.Visible = False
        Me.cbZone4OnRele3.Visible = False
      Case 4
        Me.cbZone5OnRele1.Visible = False
        Me.cbZone5OnRele2.Visible = False
        Me.cbZone5OnRele3.Visible = False
      Case 5
        Me.cbZone6OnRele1.Visible = False
        Me.cbZone6OnRele2.Visible = False
        Me.cbZone6OnRele3.Visible = False
      Case 6
        Me.cbZone7OnRele1.Visible = False
        Me.cbZone7OnRele2.Visible = False
        Me.cbZone7OnRele3.Visible = False
      Case 7
        Me.cbZone8OnRele1.Visible = False
        Me.cbZone8OnRele2.Visible = False
        Me.cbZone8OnRele3.Visible = False
    End Select
    ' These are property assignments, so no zone Click handler runs to change the relay types or
    ' masks.
    Select Case numZone
      Case 0
        Me.cbZone1OnRele1.Checked = False
        Me.cbZone1OnRele2.Checked = False
        Me.cbZone1OnRele3.Checked = False
      Case 1
        Me.cbZone2OnRele1.Checked = False
        Me.cbZone2OnRele2.Checked = False
        Me.cbZone2OnRele3.Checked = False
      Case 2
        Me.cbZone3OnRele1.Checked = False
        Me.cbZone3OnRele2.Checked = False
        Me.cbZone3OnRele3.Checked = False
      Case 3
        Me.cbZone4OnRele1.Checked = False
        Me.cbZone4OnRele2.Checked = False
        Me.cbZone4OnRele3.Checked = False
      Case 4
        Me.cbZone5OnRele1.Checked = False
        Me.cbZone5OnRele2.Checked = False
        Me.cbZone5OnRele3.Checked = False
      Case 5
        Me.cbZone6OnRele1.Checked = False
        Me.cbZone6OnRele2.Checked = False
        Me.cbZone6OnRele3.Checked = False
      Case 6
        Me.cbZone7OnRele1.Checked = False
        Me.cbZone7OnRele2.Checked = False
        Me.cbZone7OnRele3.Checked = False
      Case 7
        Me.cbZone8OnRele1.Checked = False
        Me.cbZone8OnRele2.Checked = False
        Me.cbZone8OnRele3.Checked = False
    End Select
  End Sub 'blockNotUseZone

  ''' <summary>
  ''' Handles all eight zone boxes of relay 1. Checking a zone sets the relay's type from that
  ''' zone's type; unchecking a zone keeps the current type while any box stays checked. Example:
  ''' checking zone 3 of type constTZone_Fire makes typesRele(0) = constTRele_Fire, and afterwards
  ''' only zones that convert to constTRele_Fire stay enabled.
  ''' </summary>
  Private Sub cbZone8OnRele1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                   Handles cbZone4OnRele1.Click, cbZone3OnRele1.Click, cbZone2OnRele1.Click, cbZone1OnRele1.Click, cbZone7OnRele1.Click, cbZone6OnRele1.Click, cbZone5OnRele1.Click, cbZone8OnRele1.Click
    Dim indZone As Integer
    ' sender.Name is resolved at run time, so each case string must match a designer name exactly.
    ' A name that matches no case changes no state, but the emptiness check below still runs.
    Select Case sender.Name
      Case "cbZone1OnRele1"
        Me.typesZonesOnRele(0, 0) = Me.cbZone1OnRele1.Checked
        If Me.cbZone1OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(0))
        End If
      Case "cbZone2OnRele1"
        Me.typesZonesOnRele(0, 1) = Me.cbZone2OnRele1.Checked
        If Me.cbZone2OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(1))
        End If
      Case "cbZone3OnRele1"
        Me.typesZonesOnRele(0, 2) = Me.cbZone3OnRele1.Checked
        If Me.cbZone3OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(2))
        End If
      Case "cbZone4OnRele1"
        Me.typesZonesOnRele(0, 3) = Me.cbZone4OnRele1.Checked
        If Me.cbZone4OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(3))
        End If
      Case "cbZone5OnRele1"
        Me.typesZonesOnRele(0, 4) = Me.cbZone5OnRele1.Checked
        If Me.cbZone5OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(4))
        End If
      Case "cbZone6OnRele1"
        Me.typesZonesOnRele(0, 5) = Me.cbZone6OnRele1.Checked
        If Me.cbZone6OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(5))
        End If
      Case "cbZone7OnRele1"
        Me.typesZonesOnRele(0, 6) = Me.cbZone7OnRele1.Checked
        If Me.cbZone7OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(6))
        End If
      Case "cbZone8OnRele1"
        Me.typesZonesOnRele(0, 7) = Me.cbZone8OnRele1.Checked
        If Me.cbZone8OnRele1.Checked Then
          Me.typesRele(0) = ConvTypeZoneToTRele(Me.typesZones(7))
        End If
    End Select
    ' Reads the boxes, not the array. When no box is checked, the relay falls back to its default
    ' type and every zone becomes selectable again; otherwise only zones of the relay's current
    ' type stay enabled.
    If Not Me.cbZone1OnRele1.Checked And Not Me.cbZone2OnRele1.Checked And
       Not Me.cbZone3OnRele1.Checked And Not Me.cbZone4OnRele1.Checked And
       Not Me.cbZone5OnRele1.Checked And Not Me.cbZone6OnRele1.Checked And
       Not Me.cbZone7OnRele1.Checked And Not Me.cbZone8OnRele1.Checked Then

      Me.typesRele(0) = Me.defaultTypesRele(0)
      For indZone = 0 To 7
        Me.enabledZoneOnRele(0, indZone) = True
      Next indZone
    Else : Me.SetEnabledZoneOnRele(0)
    End If
    ' Both the label and the boxes are refreshed after the arrays change, because
    ' SetEnabledZoneOnRele writes only enabledZoneOnRele.
    Me.RefreshTypeRele1()
    Me.ShowEnabledZoneOnRele(0)
  End Sub
  ''' <summary>
  ''' Shows typesRele(0) in lbTypeRele1. A value with no case, such as constTRele_AltLogic, leaves
  ''' the label text and colour unchanged.
  ''' </summary>
  Private Sub RefreshTypeRele1()
    Select Case Me.typesRele(0)
      Case constTRele_Trevoga
        Me.lbTypeRele1.ForeColor = Color.Green
        Me.lbTypeRele1.Text = " Тревога"
      Case constTRele_Fire
        Me.lbTypeRele1.ForeColor = Color.Red
        Me.lbTypeRele1.Text = " Пожар"
      Case constTRele_MSK
        Me.lbTypeRele1.ForeColor = Color.Purple
        Me.lbTypeRele1.Text = " Неисправность"
      Case constTRele_TECH
        Me.lbTypeRele1.ForeColor = Color.Blue
        Me.lbTypeRele1.Text = " Технологический"
      Case constTRele_DIST
        Me.lbTypeRele1.ForeColor = Color.MediumSeaGreen
        Me.lbTypeRele1.Text = " Дистанционное"
      Case constTRele_UnknownMegaG
        Me.lbTypeRele1.ForeColor = Color.YellowGreen
        Me.lbTypeRele1.Text = " ?"
      Case Else
       End Select
  End Sub
  ''' <summary>
  ''' Applies the relay 1 rules to relay 2. It also records the index of the clicked zone and passes
  ''' it to BacklightRele.
  ''' </summary>
  Private Sub cbZone8OnRele2_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles cbZone4OnRele2.Click, cbZone3OnRele2.Click, cbZone2OnRele2.Click, cbZone1OnRele2.Click, cbZone7OnRele2.Click, cbZone6OnRele2.Click, cbZone5OnRele2.Click, cbZone8OnRele2.Click
    Dim numZone As Integer = 0

    Select Case sender.Name
      Case "cbZone1OnRele2"
        numZone = 0
        Me.typesZonesOnRele(1, 0) = Me.cbZone1OnRele2.Checked
        If Me.cbZone1OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If
      Case "cbZone2OnRele2"
        numZone = 1
        Me.typesZonesOnRele(1, 1) = Me.cbZone2OnRele2.Checked
        If Me.cbZone2OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If
      Case "cbZone3OnRele2"
        numZone = 2
        Me.typesZonesOnRele(1, 2) = Me.cbZone3OnRele2.Checked
        If Me.cbZone3OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If
      Case "cbZone4OnRele2"
        numZone = 3
        Me.typesZonesOnRele(1, 3) = Me.cbZone4OnRele2.Checked
        If Me.cbZone4OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If
      Case "cbZone5OnRele2"
        numZone = 4
        Me.typesZonesOnRele(1, 4) = Me.cbZone5OnRele2.Checked
        If Me.cbZone5OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If
      Case "cbZone6OnRele2"
        numZone = 5
        Me.typesZonesOnRele(1, 5) = Me.cbZone6OnRele2.Checked
        If Me.cbZone6OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If
      Case "cbZone7OnRele2"
        numZone = 6
        Me.typesZonesOnRele(1, 6) = Me.cbZone7OnRele2.Checked
        If Me.cbZone7OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If
      Case "cbZone8OnRele2"
        numZone = 7
        Me.typesZonesOnRele(1, 7) = Me.cbZone8OnRele2.Checked
        If Me.cbZone8OnRele2.Checked Then
          Me.typesRele(1) = ConvTypeZoneToTRele(Me.typesZones(numZone))
        End If

    End Select
    If Not Me.cbZone1OnRele2.Checked And Not Me.cbZone2OnRele2.Checked And
       Not Me.cbZone3OnRele2.Checked And Not Me.cbZone4OnRele2.Checked And
       Not Me.cbZone5OnRele2.Checked And Not Me.cbZone6OnRele2.Checked And
       Not Me.cbZone7OnRele2.Checked And Not Me.cbZone8OnRele2.Checked Then

      Me.typesRele(1) = Me.defaultTypesRele(1)
      For indZone As Integer = 0 To 7
        Me.enabledZoneOnRele(1, indZone) = True
      Next indZone
    Else : Me.SetEnabledZoneOnRele(1)
    End If
    Me.RefreshTypeRele2()
    Me.ShowEnabledZoneOnRele(1)
    ' BacklightRele resets the previously highlighted column only if it differs from numZone. It
    ' does not highlight numZone and does not update oldBackLightColumn.
    Me.BacklightRele(2, numZone)
  End Sub
  ''' <summary>
  ''' Takes the highlight off the column stored in oldBackLightColumn when numCol names a different
  ''' column, resetting that column to a fixed ARGB colour. Nothing changes while oldBackLightColumn
  ''' is -1 or equals numCol.
  ''' </summary>
  Private Sub BacklightRele(ByVal numRow As Integer, ByVal numCol As Integer)
    Select Case numRow
      Case 0
      Case 1
      Case 2
    End Select
    Select Case numCol
      Case 0
      Case 1
      Case 2
    End Select

    If Me.oldBackLightColumn <> -1 Then
      If Me.oldBackLightColumn <> numCol Then
        Select Case Me.oldBackLightColumn
          Case 0 : Me.columnZone1.BackColor = Color.FromArgb(16777216)
          Case 1 : Me.columnZone2.BackColor = Color.FromArgb(16777216)
          Case 2 : Me.columnZone3.BackColor = Color.FromArgb(16777216)
          Case 3 : Me.columnZone4.BackColor = Color.FromArgb(16777216)
          Case 4 : Me.columnZone5.BackColor = Color.FromArgb(16777216)
          Case 5 : Me.columnZone6.BackColor = Color.FromArgb(16777216)
          Case 6 : Me.columnZone7.BackColor = Color.FromArgb(16777216)
          Case 7 : Me.columnZone8.BackColor = Color.FromArgb(16777216)
        End Select
      End If
    End If

  End Sub
  ''' <summary>
  ''' Relay 2 version of RefreshTypeRele1; a value with no case likewise leaves the label unchanged.
  ''' </summary>
  Private Sub RefreshTypeRele2()
    Select Case Me.typesRele(1)
      Case constTRele_Trevoga
        Me.lbTypeRele2.ForeColor = Color.Green
        Me.lbTypeRele2.Text = " Тревога"
      Case constTRele_Fire
        Me.lbTypeRele2.ForeColor = Color.Red
        Me.lbTypeRele2.Text = " Пожар"
      Case constTRele_MSK
        Me.lbTypeRele2.ForeColor = Color.Purple
        Me.lbTypeRele2.Text = " Неисправность"
      Case constTRele_TECH
        Me.lbTypeRele2.ForeColor = Color.Blue
        Me.lbTypeRele2.Text = " Технологический"
      Case constTRele_DIST
        Me.lbTypeRele2.ForeColor = Color.MediumSeaGreen
        Me.lbTypeRele2.Text = " Дистанционное"
      Case constTRele_UnknownMegaG
        Me.lbTypeRele2.ForeColor = Color.YellowGreen
        Me.lbTypeRele2.Text = " ?"
      Case Else
    End Select
  End Sub  'RefreshTypeRele2
  ''' <summary>
  ''' Relay 3 version of the zone click logic. Unlike the relay 2 handler, it leaves the column
  ''' highlight alone.
  ''' </summary>
  Private Sub cbZone8OnRele3_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                  Handles cbZone4OnRele3.Click, cbZone3OnRele3.Click, cbZone2OnRele3.Click, cbZone1OnRele3.Click, cbZone7OnRele3.Click, cbZone6OnRele3.Click, cbZone5OnRele3.Click, cbZone8OnRele3.Click
    Dim indZone As Integer
    Select Case sender.Name
      Case "cbZone1OnRele3"
        Me.typesZonesOnRele(2, 0) = Me.cbZone1OnRele3.Checked
        If Me.cbZone1OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(0))
        End If
      Case "cbZone2OnRele3"
        Me.typesZonesOnRele(2, 1) = Me.cbZone2OnRele3.Checked
        If Me.cbZone2OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(1))
        End If
      Case "cbZone3OnRele3"
        Me.typesZonesOnRele(2, 2) = Me.cbZone3OnRele3.Checked
        If Me.cbZone3OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(2))
        End If
      Case "cbZone4OnRele3"
        Me.typesZonesOnRele(2, 3) = Me.cbZone4OnRele3.Checked
        If Me.cbZone4OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(3))
        End If
      Case "cbZone5OnRele3"
        Me.typesZonesOnRele(2, 4) = Me.cbZone5OnRele3.Checked
        If Me.cbZone5OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(4))
        End If
      Case "cbZone6OnRele3"
        Me.typesZonesOnRele(2, 5) = Me.cbZone6OnRele3.Checked
        If Me.cbZone6OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(5))
        End If
      Case "cbZone7OnRele3"
        Me.typesZonesOnRele(2, 6) = Me.cbZone7OnRele3.Checked
        If Me.cbZone7OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(6))
        End If
      Case "cbZone8OnRele3"
        Me.typesZonesOnRele(2, 7) = Me.cbZone8OnRele3.Checked
        If Me.cbZone8OnRele3.Checked Then
          Me.typesRele(2) = ConvTypeZoneToTRele(Me.typesZones(7))
        End If
    End Select
    If Not Me.cbZone1OnRele3.Checked And Not Me.cbZone2OnRele3.Checked And
       Not Me.cbZone3OnRele3.Checked And Not Me.cbZone4OnRele3.Checked And
       Not Me.cbZone5OnRele3.Checked And Not Me.cbZone6OnRele3.Checked And
       Not Me.cbZone7OnRele3.Checked And Not Me.cbZone8OnRele3.Checked Then

      Me.typesRele(2) = Me.defaultTypesRele(2)
      For indZone = 0 To 7
        Me.enabledZoneOnRele(2, indZone) = True
      Next indZone
    Else : Me.SetEnabledZoneOnRele(2)
    End If
    Me.RefreshTypeRele3()
    Me.ShowEnabledZoneOnRele(2)
  End Sub
  ''' <summary>
  ''' Relay 3 label refresh. Its "?" text has no leading space, which makes no difference once
  ''' ReadTypeReleOnScr trims the label.
  ''' </summary>
  Private Sub RefreshTypeRele3()
    Select Case Me.typesRele(2)
      Case constTRele_Trevoga
        Me.lbTypeRele3.ForeColor = Color.Green
        Me.lbTypeRele3.Text = " Тревога"
      Case constTRele_Fire
        Me.lbTypeRele3.ForeColor = Color.Red
        Me.lbTypeRele3.Text = " Пожар"
      Case constTRele_MSK
        Me.lbTypeRele3.ForeColor = Color.Purple
        Me.lbTypeRele3.Text = " Неисправность"
      Case constTRele_TECH
        Me.lbTypeRele3.ForeColor = Color.Blue
        Me.lbTypeRele3.Text = " Технологический"
      Case constTRele_DIST
        Me.lbTypeRele3.ForeColor = Color.MediumSeaGreen
        Me.lbTypeRele3.Text = " Дистанционное"
      Case constTRele_UnknownMegaG
        Me.lbTypeRele3.ForeColor = Color.YellowGreen
        Me.lbTypeRele3.Text = "?"
      Case Else
    End Select
  End Sub  'RefreshTypeRele3
  ''' <summary>
  ''' Maps a zone type to the relay type driven by a zone of that kind. The result starts as
  ''' constTRele_Trevoga, so an unlisted zone type also gives constTRele_Trevoga. The only possible
  ''' results are constTRele_Trevoga, constTRele_Fire, constTRele_TECH and constTRele_UnknownMegaG.
  ''' </summary>
  Private Function ConvTypeZoneToTRele(ByVal typeZone As Integer) As Integer
    ConvTypeZoneToTRele = constTRele_Trevoga
    Select Case typeZone
      Case constTZone_Off, constTZone_OPS, constTZone_Debug
        ConvTypeZoneToTRele = constTRele_Trevoga
      Case constTZone_Fire
        ConvTypeZoneToTRele = constTRele_Fire
      Case constTZone_Tech
        ConvTypeZoneToTRele = constTRele_TECH
      Case constTZone_UnknownMegaG
        ConvTypeZoneToTRele = constTRele_UnknownMegaG
    End Select
  End Function 'ConvTypeZoneToTRele
  ''' <summary>
  ''' Fills the form for the device in the main grid's current row, in this order: zone labels,
  ''' relay labels, zone boxes from the masks, then the locks for access-point mode, device type,
  ''' alternative logic and thermostabilisation. The locks run last, so they override the Enabled
  ''' states set from the masks.
  ''' </summary>
  Private Sub Reles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Dim typeZoneStr As String = ""
    Dim typeZoneColor As Color

    ' Needs a current row in mainFormVS.tableAllDevices whose first cell converts to UInteger.
    Me.codeDevice = CUInt(mainFormVS.tableAllDevices.Item(0, mainFormVS.tableAllDevices.CurrentRow.Index).Value)
    Me.dataIO_DB = New workWithDB(PrjConstants.connProviderConfig)

    Me.typesZones = Me.dataIO_DB.GetTypeZones(Me.codeDevice)
    ' Reads zones 0..7 only. A zone type that matches no case keeps the text and colour left by
    ' the previous pass.
    For indZone As Integer = 0 To 7
      Select Case Me.typesZones(indZone)
        Case constTZone_Off, constTZone_OPS, constTZone_Debug
          typeZoneColor = Color.Green
          typeZoneStr = "Охр"
        Case constTZone_Fire
          typeZoneColor = Color.Red
          typeZoneStr = "Пож"
        Case constTZone_Tech
          typeZoneColor = Color.Blue
          typeZoneStr = "Техн"
        Case constTZone_UnknownMegaG
          typeZoneColor = Color.LightGray
          typeZoneStr = "Неисп"
          ' An unused zone is hidden for all three relays.
          Me.blockNotUseZone(indZone)
      End Select
      Select Case indZone
        Case 0 : Me.lbTypeZone1.Text = typeZoneStr : Me.lbTypeZone1.ForeColor = typeZoneColor
        Case 1 : Me.lbTypeZone2.Text = typeZoneStr : Me.lbTypeZone2.ForeColor = typeZoneColor
        Case 2 : Me.lbTypeZone3.Text = typeZoneStr : Me.lbTypeZone3.ForeColor = typeZoneColor
        Case 3 : Me.lbTypeZone4.Text = typeZoneStr : Me.lbTypeZone4.ForeColor = typeZoneColor
        Case 4 : Me.lbTypeZone5.Text = typeZoneStr : Me.lbTypeZone5.ForeColor = typeZoneColor
        Case 5 : Me.lbTypeZone6.Text = typeZoneStr : Me.lbTypeZone6.ForeColor = typeZoneColor
        Case 6 : Me.lbTypeZone7.Text = typeZoneStr : Me.lbTypeZone7.ForeColor = typeZoneColor
        Case 7 : Me.lbTypeZone8.Text = typeZoneStr : Me.lbTypeZone8.ForeColor = typeZoneColor
      End Select
    Next indZone

    ' Replaces the three-item initial array with the database values, which also carry the masks
    ' at indices 3..5 used below.
    Me.typesRele = Me.dataIO_DB.GetRele(Me.codeDevice)
    For indRele As Integer = 0 To 2
      Select Case Me.typesRele(indRele)
        Case constTRele_Trevoga
          typeZoneColor = Color.Green
          typeZoneStr = " Тревога"
        Case constTRele_Fire
          typeZoneColor = Color.Red
          typeZoneStr = " Пожар"
        Case constTRele_MSK
          typeZoneColor = Color.Purple
          typeZoneStr = " Неисправность"
        Case constTRele_TECH
          typeZoneColor = Color.Blue
          typeZoneStr = " Технологический"
        Case constTRele_DIST
          typeZoneColor = Color.Olive
          typeZoneStr = " Дистанционное"
          ' Assigning Checked raises no Click, so distCtrlRele2Old and distCtrlRele3Old are set to
          ' the checked box here.
          If indRele = 0 Then : Me.distCtrlRele1.Checked = True
          ElseIf indRele = 1 Then : Me.distCtrlRele2.Checked = True : Me.distCtrlRele2Old = True
          Else : Me.distCtrlRele3.Checked = True : Me.distCtrlRele3Old = True
          End If
        Case constTRele_AltLogic
          typeZoneColor = Color.YellowGreen
          typeZoneStr = " Альтерн. логика"
        Case Else 'випадки 2, 4 - 9, 12, 14, 16-19
          ' The colour is not set here, so the colour left by the previous pass, or by the last
          ' zone label, is used.
          typeZoneStr = " ? "
      End Select
      Select Case indRele
        Case 0 : Me.lbTypeRele1.Text = typeZoneStr : Me.lbTypeRele1.ForeColor = typeZoneColor
        Case 1 : Me.lbTypeRele2.Text = typeZoneStr : Me.lbTypeRele2.ForeColor = typeZoneColor
        Case 2 : Me.lbTypeRele3.Text = typeZoneStr : Me.lbTypeRele3.ForeColor = typeZoneColor
      End Select
    Next indRele

    Dim isSetRele As Boolean
    For indRele As Integer = 0 To 2
      ' A remote-controlled relay takes no zones from its mask; its boxes are only disabled.
      If Me.typesRele(indRele) <> constTRele_DIST Then
        For indZone As Integer = 0 To 7
          ' Bit indZone of the relay's mask marks zone indZone+1. Example: typesRele(3) = 5,
          ' binary 101, checks zones 1 and 3 of relay 1.
          typesZonesOnRele(indRele, indZone) = (Me.typesRele(indRele + 3) And (1 << indZone)) <> 0
        Next indZone
        Me.RefreshZoneOnReleToScreen(indRele)
        ' Decided from the boxes just set. When nothing is checked, enabledZoneOnRele and the
        ' boxes' Enabled states stay as they were.
        isSetRele = IsZoneOnRele(indRele)
        If isSetRele Then
          Me.SetEnabledZoneOnRele(indRele)
          Me.ShowEnabledZoneOnRele(indRele)
        End If
      Else
        ' This uses the direct overload, so enabledZoneOnRele is not updated for this relay.
        SetEnabledZoneOnRele(indRele, False)
      End If
    Next indRele

    'відключення Зони для Term
    Me.panelDistCtrlRele3.Enabled = Not PrjConstants.checkPointAccess
    ' In access-point mode, relay 3's zone boxes are disabled and only its label text is replaced;
    ' the label keeps the colour set in the loop above.
    If PrjConstants.checkPointAccess Then
      Me.SetEnabledZoneOnRele(2, Not PrjConstants.checkPointAccess)
    End If
    If PrjConstants.checkPointAccess Then Me.lbTypeRele3.Text = " Точка доступа"
    ' The value in column 2 of the current row is compared with entries of
    ' PrjConstants.typesDevice. Any other value keeps all eight columns visible.
    Select Case mainFormVS.tableAllDevices.Item(2, mainFormVS.tableAllDevices.CurrentRow.Index).Value
      Case PrjConstants.typesDevice(4), PrjConstants.typesDevice(1)    'данный прибор не отображает последние 4 зоны
        Me.columnZone5.Visible = False : Me.columnZone6.Visible = False : Me.columnZone7.Visible = False : Me.columnZone8.Visible = False
      Case PrjConstants.typesDevice(3), PrjConstants.typesDevice(0) 'данный прибор не отображает последние 6 зон
        Me.columnZone3.Visible = False : Me.columnZone4.Visible = False : Me.columnZone5.Visible = False : Me.columnZone6.Visible = False
        Me.columnZone7.Visible = False : Me.columnZone8.Visible = False
    End Select

    ' Alternative relay logic locks relays 2 and 3, covering both their zone boxes and their
    ' remote-control panels.
    If PrjConstants.isAltLogicRele Then
      Me.SetEnabledZoneOnRele(1, False)
      Me.SetEnabledZoneOnRele(2, False)
      Me.panelDistCtrlRele2.Enabled = False
      Me.panelDistCtrlRele3.Enabled = False
    End If

    Me.dataIO_DB = New workWithDB(PrjConstants.connProviderConfig)
    Me.isWorkTermStab = dataIO_DB.IsTermostabilization(codeDevice)
    ' Thermostabilisation takes over relay 2: its boxes are disabled, its remote box is hidden and
    ' a marker label is shown. Otherwise relay 2's remote control is shown again, unless
    ' alternative logic disabled it above.
    If isWorkTermStab Then
      Me.SetEnabledZoneOnRele(1, False)
      Me.lbTypeRele2_2TermStab.Visible = True
      Me.panelDistCtrlRele2.Enabled = False
      Me.distCtrlRele2.Visible = False
    Else
      If Not PrjConstants.isAltLogicRele Then
        Me.lbTypeRele2_2TermStab.Visible = False
        Me.panelDistCtrlRele2.Enabled = True
        Me.distCtrlRele2.Visible = True
      End If
    End If


  End Sub 'Reles_Load
  ''' <summary>
  ''' Whether the relay has at least one zone box checked.
  ''' </summary>
  Private Function IsZoneOnRele(ByVal numRele As Integer) As Boolean
    ' Reads the boxes, not typesZonesOnRele. A numRele outside 0..2 ends without a Return and so
    ' yields False.
    Select Case numRele
      Case 0
        If Me.cbZone1OnRele1.Checked Or Me.cbZone2OnRele1.Checked Or Me.cbZone3OnRele1.Checked Or Me.cbZone4OnRele1.Checked Or Me.cbZone5OnRele1.Checked Or Me.cbZone6OnRele1.Checked Or Me.cbZone7OnRele1.Checked Or Me.cbZone8OnRele1.Checked Then Return True
        Return False
      Case 1
        If Me.cbZone1OnRele2.Checked Or Me.cbZone2OnRele2.Checked Or Me.cbZone3OnRele2.Checked Or Me.cbZone4OnRele2.Checked Or Me.cbZone5OnRele2.Checked Or Me.cbZone6OnRele2.Checked Or Me.cbZone7OnRele2.Checked Or Me.cbZone8OnRele2.Checked Then Return True
        Return False
      Case 2
        If Me.cbZone1OnRele3.Checked Or Me.cbZone2OnRele3.Checked Or Me.cbZone3OnRele3.Checked Or Me.cbZone4OnRele3.Checked Or Me.cbZone5OnRele3.Checked Or Me.cbZone6OnRele3.Checked Or Me.cbZone7OnRele3.Checked Or Me.cbZone8OnRele3.Checked Then Return True
        Return False
    End Select
  End Function
  ''' <summary>
  ''' Marks a zone enabled exactly when its type converts to the relay's current type. Example: with
  ''' relay type constTRele_Fire, zones 1 and 2 of constTZone_Fire and the rest constTZone_OPS, only
  ''' zones 1 and 2 are enabled. It writes only the array, so ShowEnabledZoneOnRele must follow for
  ''' the boxes to change.
  ''' </summary>
  Private Sub SetEnabledZoneOnRele(ByVal numRele As Integer)
    For indZone As Integer = 0 To 7
      If Me.typesRele(numRele) = Me.ConvTypeZoneToTRele(Me.typesZones(indZone)) Then
        Me.enabledZoneOnRele(numRele, indZone) = True
      Else : Me.enabledZoneOnRele(numRele, indZone) = False
      End If
    Next indZone
  End Sub
  ''' <summary>
  ''' Applies one relay's row of enabledZoneOnRele to the boxes' Enabled properties; numRele outside
  ''' 0..2 does nothing.
  ''' </summary>
  Private Sub ShowEnabledZoneOnRele(ByVal numRele As Integer)
    Select Case numRele
      Case 0
        Me.cbZone1OnRele1.Enabled = Me.enabledZoneOnRele(0, 0)
        Me.cbZone2OnRele1.Enabled = Me.enabledZoneOnRele(0, 1)
        Me.cbZone3OnRele1.Enabled = Me.enabledZoneOnRele(0, 2)
        Me.cbZone4OnRele1.Enabled = Me.enabledZoneOnRele(0, 3)
        Me.cbZone5OnRele1.Enabled = Me.enabledZoneOnRele(0, 4)
        Me.cbZone6OnRele1.Enabled = Me.enabledZoneOnRele(0, 5)
        Me.cbZone7OnRele1.Enabled = Me.enabledZoneOnRele(0, 6)
        Me.cbZone8OnRele1.Enabled = Me.enabledZoneOnRele(0, 7)
      Case 1
        Me.cbZone1OnRele2.Enabled = Me.enabledZoneOnRele(1, 0)
        Me.cbZone2OnRele2.Enabled = Me.enabledZoneOnRele(1, 1)
        Me.cbZone3OnRele2.Enabled = Me.enabledZoneOnRele(1, 2)
        Me.cbZone4OnRele2.Enabled = Me.enabledZoneOnRele(1, 3)
        Me.cbZone5OnRele2.Enabled = Me.enabledZoneOnRele(1, 4)
        Me.cbZone6OnRele2.Enabled = Me.enabledZoneOnRele(1, 5)
        Me.cbZone7OnRele2.Enabled = Me.enabledZoneOnRele(1, 6)
        Me.cbZone8OnRele2.Enabled = Me.enabledZoneOnRele(1, 7)
      Case 2
        Me.cbZone1OnRele3.Enabled = Me.enabledZoneOnRele(2, 0)
        Me.cbZone2OnRele3.Enabled = Me.enabledZoneOnRele(2, 1)
        Me.cbZone3OnRele3.Enabled = Me.enabledZoneOnRele(2, 2)
        Me.cbZone4OnRele3.Enabled = Me.enabledZoneOnRele(2, 3)
        Me.cbZone5OnRele3.Enabled = Me.enabledZoneOnRele(2, 4)
        Me.cbZone6OnRele3.Enabled = Me.enabledZoneOnRele(2, 5)
        Me.cbZone7OnRele3.Enabled = Me.enabledZoneOnRele(2, 6)
        Me.cbZone8OnRele3.Enabled = Me.enabledZoneOnRele(2, 7)
    End Select
  End Sub  'ShowEnabledZoneOnRele
  ''' <summary>
  ''' Sets all eight boxes of one relay directly and leaves enabledZoneOnRele untouched. A later
  ''' ShowEnabledZoneOnRele for the same relay overrides this.
  ''' </summary>
  Private Sub SetEnabledZoneOnRele(ByVal numRele As Integer, ByVal newValueEnabledZone As Boolean)
    Select Case numRele
      Case 0
        Me.cbZone1OnRele1.Enabled = newValueEnabledZone
        Me.cbZone2OnRele1.Enabled = newValueEnabledZone
        Me.cbZone3OnRele1.Enabled = newValueEnabledZone
        Me.cbZone4OnRele1.Enabled = newValueEnabledZone
        Me.cbZone5OnRele1.Enabled = newValueEnabledZone
        Me.cbZone6OnRele1.Enabled = newValueEnabledZone
        Me.cbZone7OnRele1.Enabled = newValueEnabledZone
        Me.cbZone8OnRele1.Enabled = newValueEnabledZone
      Case 1
        Me.cbZone1OnRele2.Enabled = newValueEnabledZone
        Me.cbZone2OnRele2.Enabled = newValueEnabledZone
        Me.cbZone3OnRele2.Enabled = newValueEnabledZone
        Me.cbZone4OnRele2.Enabled = newValueEnabledZone
        Me.cbZone5OnRele2.Enabled = newValueEnabledZone
        Me.cbZone6OnRele2.Enabled = newValueEnabledZone
        Me.cbZone7OnRele2.Enabled = newValueEnabledZone
        Me.cbZone8OnRele2.Enabled = newValueEnabledZone
      Case 2
        Me.cbZone1OnRele3.Enabled = newValueEnabledZone
        Me.cbZone2OnRele3.Enabled = newValueEnabledZone
        Me.cbZone3OnRele3.Enabled = newValueEnabledZone
        Me.cbZone4OnRele3.Enabled = newValueEnabledZone
        Me.cbZone5OnRele3.Enabled = newValueEnabledZone
        Me.cbZone6OnRele3.Enabled = newValueEnabledZone
        Me.cbZone7OnRele3.Enabled = newValueEnabledZone
        Me.cbZone8OnRele3.Enabled = newValueEnabledZone
    End Select
  End Sub 'SetEnabledZoneOnRele
  Private Sub btnDefaultReleAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultReleAll.Click
    Me.DefaultRele1()
    ' Relays 2 and 3 are left alone under alternative logic, and relay 3 in access-point mode,
    ' matching their disabled default buttons.
    If Not PrjConstants.isAltLogicRele Then Me.DefaultRele2()
    If Not PrjConstants.checkPointAccess And Not PrjConstants.isAltLogicRele Then Me.DefaultRele3()
  End Sub
  ''' <summary>
  ''' Resets relay 1 to its default type with no zones: boxes unchecked, mask row cleared, every
  ''' zone enabled and the remote box cleared. The arrays are cleared explicitly because setting
  ''' Checked does not run the zone Click handlers.
  ''' </summary>
  Private Sub DefaultRele1()
    Me.typesRele(0) = Me.defaultTypesRele(0)
    Me.cbZone1OnRele1.Checked = False : Me.cbZone2OnRele1.Checked = False : Me.cbZone3OnRele1.Checked = False : Me.cbZone4OnRele1.Checked = False
    Me.cbZone5OnRele1.Checked = False : Me.cbZone6OnRele1.Checked = False : Me.cbZone7OnRele1.Checked = False : Me.cbZone8OnRele1.Checked = False
    For indMsk As Integer = 0 To 7
      Me.typesZonesOnRele(0, indMsk) = False
      Me.enabledZoneOnRele(0, indMsk) = True
    Next indMsk
    RefreshTypeRele1()
    Me.ShowEnabledZoneOnRele(0)
    ' Relay 1 has no toggle flag to reset, because distCtrlRele1_Click uses none.
    Me.distCtrlRele1.Checked = False
  End Sub
  Private Sub btnDefaultRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultRele1.Click
    Me.DefaultRele1()
  End Sub
  ''' <summary>
  ''' Resets relay 2. It also clears distCtrlRele2Old, so the next click on the remote box turns
  ''' remote control on instead of forcing it off.
  ''' </summary>
  Private Sub DefaultRele2()
    Me.typesRele(1) = Me.defaultTypesRele(1)
    Me.cbZone1OnRele2.Checked = False : Me.cbZone2OnRele2.Checked = False : Me.cbZone3OnRele2.Checked = False : Me.cbZone4OnRele2.Checked = False
    Me.cbZone5OnRele2.Checked = False : Me.cbZone6OnRele2.Checked = False : Me.cbZone7OnRele2.Checked = False : Me.cbZone8OnRele2.Checked = False
    For indMsk As Integer = 0 To 7
      Me.typesZonesOnRele(1, indMsk) = False
      Me.enabledZoneOnRele(1, indMsk) = True
    Next indMsk
    RefreshTypeRele2()
    Me.ShowEnabledZoneOnRele(1)
    Me.distCtrlRele2.Checked = False
    Me.distCtrlRele2Old = False
  End Sub
  Private Sub btnDefaultRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultRele2.Click
    Me.DefaultRele2()
  End Sub
  Private Sub btnDefaultRele3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultRele3.Click
    Me.DefaultRele3()
  End Sub
  ''' <summary>
  ''' Resets relay 3 the same way as DefaultRele2, including its toggle flag.
  ''' </summary>
  Private Sub DefaultRele3()
    Me.typesRele(2) = Me.defaultTypesRele(2)
    Me.cbZone1OnRele3.Checked = False : Me.cbZone2OnRele3.Checked = False : Me.cbZone3OnRele3.Checked = False : Me.cbZone4OnRele3.Checked = False
    Me.cbZone5OnRele3.Checked = False : Me.cbZone6OnRele3.Checked = False : Me.cbZone7OnRele3.Checked = False : Me.cbZone8OnRele3.Checked = False
    For indMsk As Integer = 0 To 7
      Me.typesZonesOnRele(2, indMsk) = False
      Me.enabledZoneOnRele(2, indMsk) = True
    Next indMsk
    RefreshTypeRele3()
    Me.ShowEnabledZoneOnRele(2)
    Me.distCtrlRele3.Checked = False
    Me.distCtrlRele3Old = False
  End Sub

  ''' <summary>
  ''' Highlights the entered column first, lets BacklightRele clear the previous one, then records
  ''' the new index. The record must come after the call, because BacklightRele compares against the
  ''' old index.
  ''' </summary>
  Private Sub columnZone1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone1.Enter
    Me.columnZone1.BackColor = Color.LightYellow
    Me.BacklightRele(0, 0)
    Me.oldBackLightColumn = 0
  End Sub
  ''' <summary>
  ''' Column 2 follows the same sequence, and so do columns 3 to 8 below.
  ''' </summary>
  Private Sub columnZone2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone2.Enter
    Me.columnZone2.BackColor = Color.LightYellow
    Me.BacklightRele(1, 1)
    Me.oldBackLightColumn = 1
  End Sub
  Private Sub columnZone3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone3.Enter
    Me.columnZone3.BackColor = Color.LightYellow
    Me.BacklightRele(1, 2)
    Me.oldBackLightColumn = 2
  End Sub
  Private Sub columnZone4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone4.Enter
    Me.columnZone4.BackColor = Color.LightYellow
    Me.BacklightRele(1, 3)
    Me.oldBackLightColumn = 3
  End Sub
  Private Sub columnZone5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone5.Enter
    Me.columnZone5.BackColor = Color.LightYellow
    Me.BacklightRele(1, 4)
    Me.oldBackLightColumn = 4
  End Sub
  Private Sub columnZone6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone6.Enter
    Me.columnZone6.BackColor = Color.LightYellow
    Me.BacklightRele(1, 5)
    Me.oldBackLightColumn = 5
  End Sub
  Private Sub columnZone7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone7.Enter
    Me.columnZone7.BackColor = Color.LightYellow
    Me.BacklightRele(1, 6)
    Me.oldBackLightColumn = 6
  End Sub
  Private Sub columnZone8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles columnZone8.Enter
    Me.columnZone8.BackColor = Color.LightYellow
    Me.BacklightRele(1, 7)
    Me.oldBackLightColumn = 7
  End Sub
  ''' <summary>
  ''' Changes only the relay's label, which btnOk_Click later reads as the relay type. With the
  ''' remote box checked, the label reads Дистанционное. Unchecked, each relay gets a fixed type
  ''' whatever typesRele holds: relay 1 Пожар, relay 2 Тревога, relay 3 Неисправность.
  ''' </summary>
  Private Sub ChangeDistCtrlRele(ByVal numRele As Integer)
    Select Case numRele
      Case 0
        If Me.distCtrlRele1.Checked Then
          Me.lbTypeRele1.Text = " Дистанционное"
          Me.lbTypeRele1.ForeColor = Color.Olive
        Else
          Me.lbTypeRele1.ForeColor = Color.Red
          Me.lbTypeRele1.Text = " Пожар"
        End If
      Case 1
        If Me.distCtrlRele2.Checked Then
          Me.lbTypeRele2.ForeColor = Color.Olive
          Me.lbTypeRele2.Text = " Дистанционное"
        Else
          Me.lbTypeRele2.ForeColor = Color.Green
          Me.lbTypeRele2.Text = " Тревога"
        End If
      Case 2
        If Me.distCtrlRele3.Checked Then
          Me.lbTypeRele3.Text = " Дистанционное"
          Me.lbTypeRele3.ForeColor = Color.Olive
        Else
          Me.lbTypeRele3.ForeColor = Color.Purple
          Me.lbTypeRele3.Text = " Неисправность"
        End If
      Case Else
        If numRele = 0 Then
          Me.lbTypeRele1.ForeColor = Color.YellowGreen
          Me.lbTypeRele1.Text = " ?"
        ElseIf numRele = 1 Then
          Me.lbTypeRele2.ForeColor = Color.YellowGreen
          Me.lbTypeRele2.Text = " ?"
        ElseIf numRele = 2 Then
          Me.lbTypeRele3.ForeColor = Color.YellowGreen
          Me.lbTypeRele3.Text = " ?"
        End If
    End Select
  End Sub
  ''' <summary>
  ''' Clears one relay's row of typesZonesOnRele only. The boxes and enabledZoneOnRele are left as
  ''' they are.
  ''' </summary>
  Private Sub clearMaskaNumN(ByVal numRele As Integer)
    For indMsk As Integer = 0 To 7
      Me.typesZonesOnRele(numRele, indMsk) = False
    Next indMsk
  End Sub
  ''' <summary>
  ''' Takes the box's Checked value as relay 1's remote state. Checked disables and unchecks the
  ''' zones; unchecked enables all eight zones, still unchecked. Either way the mask row ends up
  ''' empty.
  ''' </summary>
  Private Sub distCtrlRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles distCtrlRele1.Click
    Me.cbZone1OnRele1.Enabled = Not Me.distCtrlRele1.Checked : Me.cbZone2OnRele1.Enabled = Not Me.distCtrlRele1.Checked : Me.cbZone3OnRele1.Enabled = Not Me.distCtrlRele1.Checked : Me.cbZone4OnRele1.Enabled = Not Me.distCtrlRele1.Checked
    Me.cbZone5OnRele1.Enabled = Not Me.distCtrlRele1.Checked : Me.cbZone6OnRele1.Enabled = Not Me.distCtrlRele1.Checked : Me.cbZone7OnRele1.Enabled = Not Me.distCtrlRele1.Checked : Me.cbZone8OnRele1.Enabled = Not Me.distCtrlRele1.Checked
    Me.cbZone1OnRele1.Checked = False : Me.cbZone2OnRele1.Checked = False : Me.cbZone3OnRele1.Checked = False : Me.cbZone4OnRele1.Checked = False
    Me.cbZone5OnRele1.Checked = False : Me.cbZone6OnRele1.Checked = False : Me.cbZone7OnRele1.Checked = False : Me.cbZone8OnRele1.Checked = False
    Me.ChangeDistCtrlRele(0)
    Me.clearMaskaNumN(0)
  End Sub
  ''' <summary>
  ''' distCtrlRele2Old is the state before this click; if it was on, the box is forced off here, so
  ''' clicks alternate between on and off. Example: with Old False, a click turns the box on,
  ''' unchecks and disables the zones, sets the label to Дистанционное and Old to True. The next
  ''' click forces the box off, enables the zones, sets the label to Тревога and Old to False.
  ''' </summary>
  Private Sub distCtrlRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles distCtrlRele2.Click
    If Me.distCtrlRele2Old Then Me.distCtrlRele2.Checked = False
    If Me.distCtrlRele2.Checked Then
      Me.cbZone1OnRele2.Checked = False : Me.cbZone2OnRele2.Checked = False : Me.cbZone3OnRele2.Checked = False : Me.cbZone4OnRele2.Checked = False
      Me.cbZone5OnRele2.Checked = False : Me.cbZone6OnRele2.Checked = False : Me.cbZone7OnRele2.Checked = False : Me.cbZone8OnRele2.Checked = False
    End If
    Me.cbZone1OnRele2.Enabled = Not Me.distCtrlRele2.Checked : Me.cbZone2OnRele2.Enabled = Not Me.distCtrlRele2.Checked : Me.cbZone3OnRele2.Enabled = Not Me.distCtrlRele2.Checked : Me.cbZone4OnRele2.Enabled = Not Me.distCtrlRele2.Checked
    Me.cbZone5OnRele2.Enabled = Not Me.distCtrlRele2.Checked : Me.cbZone6OnRele2.Enabled = Not Me.distCtrlRele2.Checked : Me.cbZone7OnRele2.Enabled = Not Me.distCtrlRele2.Checked : Me.cbZone8OnRele2.Enabled = Not Me.distCtrlRele2.Checked
    Me.ChangeDistCtrlRele(1)
    ' Flipped rather than copied from Checked, so it must start equal to the box. Load,
    ' DefaultRele2 and btnCancel_Click keep the two in step.
    Me.distCtrlRele2Old = Not Me.distCtrlRele2Old
    ' The mask row is cleared in both directions, so turning remote control off leaves relay 2
    ' with no zones.
    Me.clearMaskaNumN(1)
  End Sub
  ''' <summary>
  ''' Relay 3 version of distCtrlRele2_Click with the same toggle rule; unchecked, its label falls
  ''' back to Неисправность.
  ''' </summary>
  Private Sub distCtrlRele3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles distCtrlRele3.Click
    If Me.distCtrlRele3Old Then Me.distCtrlRele3.Checked = False
    If Me.distCtrlRele3.Checked Then
      Me.cbZone1OnRele3.Checked = False : Me.cbZone2OnRele3.Checked = False : Me.cbZone3OnRele3.Checked = False : Me.cbZone4OnRele3.Checked = False
      Me.cbZone5OnRele3.Checked = False : Me.cbZone6OnRele3.Checked = False : Me.cbZone7OnRele3.Checked = False : Me.cbZone8OnRele3.Checked = False
    End If
    Me.cbZone1OnRele3.Enabled = Not Me.distCtrlRele3.Checked : Me.cbZone2OnRele3.Enabled = Not Me.distCtrlRele3.Checked : Me.cbZone3OnRele3.Enabled = Not Me.distCtrlRele3.Checked : Me.cbZone4OnRele3.Enabled = Not Me.distCtrlRele3.Checked
    Me.cbZone5OnRele3.Enabled = Not Me.distCtrlRele3.Checked : Me.cbZone6OnRele3.Enabled = Not Me.distCtrlRele3.Checked : Me.cbZone7OnRele3.Enabled = Not Me.distCtrlRele3.Checked : Me.cbZone8OnRele3.Enabled = Not Me.distCtrlRele3.Checked
    Me.ChangeDistCtrlRele(2)
    Me.distCtrlRele3Old = Not Me.distCtrlRele3Old
    Me.clearMaskaNumN(2)
  End Sub
  ''' <summary>
  ''' Enters edit mode. It snapshots masks, relay types and remote boxes while the panels are still
  ''' disabled, so nothing can have been edited yet, and then enables the panels and the default
  ''' buttons.
  ''' </summary>
  Private Sub BtnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
    Me.btnDefaultRele1.Enabled = True
    Me.btnDefaultRele2.Enabled = True
    Me.btnDefaultRele3.Enabled = Not PrjConstants.checkPointAccess
    Me.btnDefaultReleAll.Enabled = True
    For numRele As Integer = 0 To 2
      For numMaskNZon As Integer = 0 To 7
        Me.typeSaveZonesOnRele(numRele, numMaskNZon) = typesZonesOnRele(numRele, numMaskNZon)
      Next numMaskNZon
    Next numRele
    For indRele As Integer = 0 To 2
      ' Copies only indices 0..2, because btnOk_Click rebuilds the masks from typesZonesOnRele.
      Me.typesSaveNameRele(indRele) = Me.typesRele(indRele)
    Next indRele
    Me.typesSaveRele(0) = Me.distCtrlRele1.Checked
    Me.typesSaveRele(1) = Me.distCtrlRele2.Checked
    Me.typesSaveRele(2) = Me.distCtrlRele3.Checked

    PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ch '== 0
    Me.btnChange.Enabled = False
    Me.btnCancel.Enabled = True
    Me.btnOk.Enabled = True
    Me.panelCtrlEnabled.Enabled = True
    Me.panelCtrlDistEnabled.Enabled = True
    ' Which zone boxes are selectable, for btnCancel_Click; read once their panel is enabled.
    For numRele As Integer = 0 To 2
      For numMaskNZon As Integer = 0 To 7
        ' Controls.Find with True also searches nested containers, and (0) takes the first match,
        ' so every generated name must exist under panelCtrlEnabled or the indexing throws.
        ' Example: numRele 1 and numMaskNZon 2 give cbZone3OnRele2.
        Me.enabledZoneOnReleCopy(numRele, numMaskNZon) = Me.panelCtrlEnabled.Controls.Find("cbZone" & (numMaskNZon + 1) & "OnRele" & (numRele + 1), True)(0).Enabled
      Next numMaskNZon
    Next numRele
    If PrjConstants.isAltLogicRele Then
      Me.btnDefaultRele2.Enabled = False
      Me.btnDefaultRele3.Enabled = False
    End If

    ' With thermostabilisation, both buttons that would reset relay 2 stay disabled.
    If isWorkTermStab Then
      Me.btnDefaultRele2.Enabled = False
      Me.btnDefaultReleAll.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Leaves edit mode and restores everything from the snapshots taken by BtnChange_Click, so it
  ''' only makes sense after Change.
  ''' </summary>
  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.btnDefaultRele1.Enabled = False
    Me.btnDefaultRele2.Enabled = False
    Me.btnDefaultRele3.Enabled = False
    Me.btnDefaultReleAll.Enabled = False

    For numRele As Integer = 0 To 2
      For numMaskNZon As Integer = 0 To 7
        Me.typesZonesOnRele(numRele, numMaskNZon) = Me.typeSaveZonesOnRele(numRele, numMaskNZon)
        ' Restoring from the copy lets ShowEnabledZoneOnRele below reproduce boxes that were
        ' disabled directly, such as relay 3's boxes in access-point mode.
        Me.enabledZoneOnRele(numRele, numMaskNZon) = Me.enabledZoneOnReleCopy(numRele, numMaskNZon)
      Next numMaskNZon
    Next numRele
    For indRele As Integer = 0 To 2
      Me.typesRele(indRele) = Me.typesSaveNameRele(indRele)
    Next indRele
    ' Assigning Checked raises no Click, so the labels are redrawn explicitly by the
    ' RefreshTypeRele calls below, and the toggle flags follow the restored boxes.
    Me.distCtrlRele1.Checked = Me.typesSaveRele(0)
    Me.distCtrlRele2.Checked = Me.typesSaveRele(1)
    Me.distCtrlRele3.Checked = Me.typesSaveRele(2)
    Me.distCtrlRele2Old = Me.typesSaveRele(1)
    Me.distCtrlRele3Old = Me.typesSaveRele(2)
    For indRele As Integer = 0 To 2
      Me.RefreshZoneOnReleToScreen(indRele)
      Me.ShowEnabledZoneOnRele(indRele)
    Next indRele
    ' Rebuilds the labels from the restored types. A relay whose type has no case keeps whatever
    ' label text the edits left.
    RefreshTypeRele1()
    RefreshTypeRele2()
    RefreshTypeRele3()

    PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ch '== 0
    Me.panelCtrlEnabled.Enabled = False
    Me.panelCtrlDistEnabled.Enabled = False

    Me.btnChange.Enabled = True
    Me.btnCancel.Enabled = False
    Me.btnOk.Enabled = False
  End Sub

  ''' <summary>
  ''' Matches the trimmed label text exactly and returns 999 for anything unlisted, including "?"
  ''' and "Точка доступа"; ReadTypeReleOnScr then keeps the relay's type.
  ''' </summary>
  Private Function ConvReleTypeSTRToDig(ByVal typeRele As String) As UInt32
    ConvReleTypeSTRToDig = 999
    Select Case typeRele
      Case "Тревога"
        ConvReleTypeSTRToDig = constTRele_Trevoga
      Case "Пожар", "Пож"
        ConvReleTypeSTRToDig = constTRele_Fire
      Case "Неисправность"
        ConvReleTypeSTRToDig = constTRele_MSK
      Case "Технологический"
        ConvReleTypeSTRToDig = constTRele_TECH
      Case "Дистанционное"
        ConvReleTypeSTRToDig = constTRele_DIST
      Case "Альт. логика реле", "Альтерн. логика"
        ConvReleTypeSTRToDig = constTRele_AltLogic
      Case Else
    End Select
  End Function
  ''' <summary>
  ''' Writes only arrRele(0..2); the masks at 3..5 are left for btnOk_Click to rebuild.
  ''' </summary>
  Private Sub ReadTypeReleOnScr(ByRef arrRele() As UInt32)
    Dim setMaska As String
    For indRele As Integer = 0 To 2
      setMaska = ""
      Select Case indRele
        Case 0 : setMaska = Trim(Me.lbTypeRele1.Text)
        Case 1 : setMaska = Trim(Me.lbTypeRele2.Text)
        Case 2 : setMaska = Trim(Me.lbTypeRele3.Text)
      End Select
      ' Mid(s, 1) returns the whole string. A label with no type of its own keeps the relay's type.
      Dim typeOnScr As UInt32 = ConvReleTypeSTRToDig(Mid(setMaska, 1))
      If typeOnScr <> 999 Then arrRele(indRele) = typeOnScr
    Next indRele
  End Sub

  ''' <summary>
  ''' Leaves edit mode, then saves: relay types from the labels, masks from typesZonesOnRele, one
  ''' UPDATE for codeDevice, and the three relay types copied to PrjConstants.
  ''' </summary>
  Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

    Dim strQuery As String = ""
    Dim retNonReaderQuery As Integer = 999

    Me.btnDefaultRele1.Enabled = False
    Me.btnDefaultRele2.Enabled = False
    Me.btnDefaultRele3.Enabled = False
    Me.btnDefaultReleAll.Enabled = False
    Me.panelCtrlEnabled.Enabled = False
    Me.panelCtrlDistEnabled.Enabled = False

    Me.btnChange.Enabled = True
    Me.btnCancel.Enabled = False
    Me.btnOk.Enabled = False
    PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok '== 2

    ' Relay types are read back from the label texts, not from typesRele, because the
    ' remote-control handlers change only the labels. Label wording that ConvReleTypeSTRToDig does
    ' not list keeps the relay's type.
    ReadTypeReleOnScr(Me.typesRele)
    ' The masks are zeroed before they are rebuilt; without this, the bits loaded at Load would
    ' still be set.
    Me.typesRele(3) = 0
    Me.typesRele(4) = 0
    Me.typesRele(5) = 0
    For indRele As Integer = 0 To 2
      For indNmasZ As Integer = 0 To 7
        If Me.typesZonesOnRele(indRele, indNmasZ) Then
          ' Each zone's bit is added at most once, so += works like Or here. Example: relay 2 with
          ' zones 1 and 4 gives typesRele(4) = 1 + 8 = 9.
          Me.typesRele(indRele + 3) += (1 << indNmasZ)
        End If
      Next indNmasZ
    Next indRele

    ' Pieces of the UPDATE text. The numeric values become text through implicit conversion when
    ' assigned into the String array.
    Dim insComand(13) As String
    insComand(0) = "UPDATE Приборы SET Приборы.ТипРеле1 = "
    insComand(1) = typesRele(0)
    insComand(2) = ", Приборы.ТипРеле2 = "
    insComand(3) = typesRele(1)
    insComand(4) = ", Приборы.ТипРеле3 = "
    insComand(5) = typesRele(2)
    insComand(6) = ", Приборы.Реле1 = "
    insComand(7) = typesRele(3)
    insComand(8) = ", Приборы.Реле2 = "
    insComand(9) = typesRele(4)
    insComand(10) = ", Приборы.Реле3 = "
    insComand(11) = typesRele(5)
    insComand(12) = " WHERE Приборы.КодПРИБОРА="
    insComand(13) = Me.codeDevice
    ' Sets the three relay types and the three masks of the single device row whose key is
    ' codeDevice.
    strQuery = insComand(0) & insComand(1) & insComand(2) & insComand(3) & insComand(4) & _
               insComand(5) & insComand(6) & insComand(7) & insComand(8) & insComand(9) & _
               insComand(10) & insComand(11) & insComand(12) & insComand(13)
    ' Runs the query through the workWithDB instance created at Load.
    retNonReaderQuery = dataIO_DB.MakeNonReaderQuery_ChkErr(strQuery)

    ' These globals receive the relay types at indices 0..2, not the masks.
    PrjConstants.globMaskRele1 = Me.typesRele(0)
    PrjConstants.globMaskRele2 = Me.typesRele(1)
    PrjConstants.globMaskRele3 = Me.typesRele(2)
  End Sub

  Private Sub Reles_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Needs the form's Owner to be an ExtParamOnDevice. On close, it re-enables that form's
    ' altLogicRele control.
    CType(Me.Owner, ExtParamOnDevice).altLogicRele.Enabled = True
  End Sub
End Class
