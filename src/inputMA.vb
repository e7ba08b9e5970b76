''' <summary>
''' Dialog that takes a current in mA for one named circuit and stores it in shared values. The
''' caller calls setDescription first, which records the circuit, picks its limit and shows it. OK
''' then checks the typed value against that limit: it stores the value and returns OK, or zeroes
''' the circuit's value, warns and returns Cancel.
''' </summary>
Public Class inputMA
    Dim circuitDescription As String
    Dim maxCurrent As Double

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only these three exact strings are handled; any other description closes the form
        ' without storing anything.
        Select Case circuitDescription
            Case "Master alarm circuit 1"
                ' Val reads leading numeric text, so "12abc" gives 12 and "abc" gives 0, which
                ' passes the check and stores 0.
                If Val(txtInput.Text) <= maxCurrent Then
                    masterAlarmCurrents(1) = Val(txtInput.Text)
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    ' A rejected entry clears the circuit's earlier value instead of keeping it.
                    masterAlarmCurrents(1) = 0
                    MsgBox("Circuit current exceeded, current not set.", MsgBoxStyle.Information, "Circuit Current Exceeded")
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                End If
            Case "Master alarm circuit 2"
                If Val(txtInput.Text) <= maxCurrent Then
                    masterAlarmCurrents(2) = Val(txtInput.Text)
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    masterAlarmCurrents(2) = 0
                    MsgBox("Circuit current exceeded, current not set.", MsgBoxStyle.Information, "Circuit Current Exceeded")
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                End If
            Case "Aux supply"
                If Val(txtInput.Text) <= maxCurrent Then
                    auxSupplyCurrent = Val(txtInput.Text)
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    auxSupplyCurrent = 0
                    MsgBox("Circuit current exceeded, current not set.", MsgBoxStyle.Information, "Circuit Current Exceeded")
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                End If


        End Select
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub inputMA_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Clearing on Shown means each showing starts with an empty box.
        txtInput.Text = ""
        txtInput.Focus()
    End Sub

    Public Sub setDescription(ByVal circuitDescr As String)
        circuitDescription = circuitDescr
        LabelDescription.Text = "Set " & circuitDescr & " current"
        Select Case circuitDescription
            Case "Master alarm circuit 1"
                maxCurrent = masterAlarmMaxCircuitCurrent
            Case "Master alarm circuit 2"
                maxCurrent = masterAlarmMaxCircuitCurrent
            Case "Aux supply"
                ' A nonzero repeatCount lowers the aux limit by 65, so a limit of 500 would become
                ' 435.
                If repeatCount = 0 Then
                    maxCurrent = MAX_AUX_SUPPLY

                Else
                    maxCurrent = MAX_AUX_SUPPLY - 65

                End If
        End Select
        ' For an unrecognised description maxCurrent keeps its previous value, which is 0 on a
        ' fresh form.
        LabelMaximumCurrent.Text = "(Max " & maxCurrent & "mA)"
    End Sub
End Class
