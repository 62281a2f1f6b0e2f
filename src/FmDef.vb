' A form for exercise default settings. Three check boxes each enable or disable their own related
' entry and combo controls. A change in either radio group maps the checked item's tag to a short
' code and passes it to GetDefaults. On load, the repetition, time and times combos are filled
' from the DsRep, DsTime and DsTimes recordsets, keeping only rows whose LanguageCode is 0. When
' Security.Program is "E", some category and type options are removed first. Finally the first
' category and type are selected and the "S" defaults are loaded.
Partial Friend Class FmDef
    Inherits System.Windows.Forms.Form

    Private Sub CBHold_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBHold.CheckedChanged
        If CBHold.Checked = True Then
            EnHold.Enabled = True
            CMHold.Enabled = True
        Else
            EnHold.Enabled = False
            CMHold.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' RBType and RBPedi share this handler, and the sender is read late-bound through its checked
    ''' item's tag. A tag not listed here matches no case, so nothing is reloaded.
    ''' </summary>
    Private Sub RB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBType.ValueChanged, RBPedi.ValueChanged
        Select Case eventSender.checkeditem.tag
            Case "Stretch_Flag"
                GetDefaults("S")
            Case "Isometrics_Flag"
                GetDefaults("I")
            Case "Passive_Flag"
                GetDefaults("P")
            Case "Stabilization_Flag"
                GetDefaults("ST")
            Case "Mobilization_Flag"
                GetDefaults("M")
            Case "Assisted_Flag"
                GetDefaults("A")
            Case "Active_Flag"
                GetDefaults("AR")
            Case "Resisted_Flag"
                GetDefaults("R")
            Case "Plyometrics_Flag"
                GetDefaults("PL")
            Case "Cardiovascular_Flag"
                GetDefaults("C")
            Case "Pilates_Flag"
                GetDefaults("PQ")
            Case "Yoga_Flag"
                GetDefaults("Y")
            Case "ADL_Flag"
                GetDefaults("PA")
            Case "Motor_Flag"
                GetDefaults("PM")
            Case "SMotor_Flag"
                GetDefaults("PS")
            Case "PActive_Flag"
                GetDefaults("PO")
            Case "PResisted_Flag"
                GetDefaults("PR")
            Case "PStabilization_Flag"
                GetDefaults("PT")
            Case "PIsometrics_Flag"
                GetDefaults("PI")
            Case "PStretch_Flag"
                GetDefaults("PE")
            Case "PPassive_Flag"
                GetDefaults("PP")
            Case "Skills_Flag"
                GetDefaults("PK")
            Case "Positioning_Flag"
                GetDefaults("PN")
            Case "Static_Flag"
                GetDefaults("SA")
            Case "Dynamic_Flag"
                GetDefaults("D")
        End Select
    End Sub

    ''' <summary>
    ''' Rate has two entry fields, and both follow the check box along with the rate combo.
    ''' </summary>
    Private Sub CBRate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBRate.CheckedChanged
        If CBRate.Checked = True Then
            EnRate.Enabled = True
            EnRate2.Enabled = True
            CmRate.Enabled = True
        Else
            EnRate.Enabled = False
            EnRate2.Enabled = False
            CmRate.Enabled = False
        End If
    End Sub

    Private Sub CBRest_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBRest.CheckedChanged
        If CBRest.Checked = True Then
            EnRest.Enabled = True
            CMRest.Enabled = True
        Else
            EnRest.Enabled = False
            CMRest.Enabled = False
        End If
    End Sub

    Private Sub FmDef_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The type items are removed from the highest index down. Removing 1 first would shift the
        ' old index 12 down to 11, so the later removals would hit different items.
        If Security.Program = "E" Then
            RBCategory.Items.RemoveAt(1)
            RBType.Items.RemoveAt(12)
            RBType.Items.RemoveAt(3)
            RBType.Items.RemoveAt(2)
            RBType.Items.RemoveAt(1)
        End If

        ' Each recordset is rewound before reading so the loop covers every row no matter where
        ' its cursor was left.
        DsRep.MoveFirst()
        While DsRep.EOF = False
            If DsRep.Fields("LanguageCode").Value = 0 Then
                CmRepetitions.Items.Add(DsRep.Fields("Description").Value)
            End If
            DsRep.MoveNext()
        End While

        DsTime.MoveFirst()
        While DsTime.EOF = False
            ' Rows with Code 0 are skipped. Each kept description goes into all three time combos
            ' in the same order, so their item indexes line up.
            If DsTime.Fields("Code").Value <> 0 And DsTime.Fields("LanguageCode").Value = 0 Then
                CMRest.Items.Add(DsTime.Fields("Description").Value)
                CMHold.Items.Add(DsTime.Fields("Description").Value)
                CmRate.Items.Add(DsTime.Fields("Description").Value)
            End If
            DsTime.MoveNext()
        End While

        DsTimes.MoveFirst()
        While DsTimes.EOF = False
            ' Not binds looser than =, so this reads as Code <> 0 And LanguageCode = 0, the same
            ' filter as the time loop.
            If Not DsTimes.Fields("Code").Value = 0 And DsTimes.Fields("LanguageCode").Value = 0 Then
                CmTimes.Items.Add(DsTimes.Fields("Description").Value)
            End If
            DsTimes.MoveNext()
        End While

        RBCategory.CheckedIndex = 0 : RBType.CheckedIndex = 0
        ' The "S" defaults are loaded explicitly here rather than left to the radio handler.
        GetDefaults("S")
    End Sub

End Class
