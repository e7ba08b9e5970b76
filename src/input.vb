''' <summary>
''' Dialog that asks for a quantity of one device type on one loop and writes it into that loop's
''' quantity table. The caller sets the loop with setLoopNum before showing it, and the device type
''' comes from the shared currentSelection index. When the form is shown, it works out the allowed
''' maximum for that type. For two groups of interface types, that maximum is a shared cap minus
''' what the loop already holds of the other group members. OK checks the entry against that maximum
''' and then against the loop's overall device limit, storing the quantity on success and zeroing it
''' on either failure.
''' </summary>
Public Class input

    ''' <summary>
    ''' Upper bound for the entry, set by determineMaximumAllowed when the form is shown and read by
    ''' OK; it can be zero or negative if the loop's group total already exceeds the cap.
    ''' </summary>
    Dim maxAllowed As Integer
    ''' <summary>
    ''' Message for the first check in OK, built by the same case that set maxAllowed.
    ''' </summary>
    Dim errorString As String
    ''' <summary>
    ''' Index into loopArray; it stays 0 unless setLoopNum runs before the form is shown.
    ''' </summary>
    Dim loopNum As Integer

    'Check for device count allowed.  If maximum exceeded, display
    'error message.
    Private Sub OK_Button_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Val reads only the leading number of the text, so blank or non-numeric text gives 0 and
        ' passes this check.
        If Val(txtInput.Text) > maxAllowed Then
            MsgBox(errorString, MsgBoxStyle.Information, "Device Count Exceeded")
            ' Setting DialogResult on a form shown modally closes it, so no Close call is needed
            ' before leaving.
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            ' A rejected entry clears any quantity this type already had on the loop rather than
            ' keeping the old value.
            loopArray(loopNum).deviceQuantities(currentSelection) = 0
            Exit Sub
        End If

        loopArray(loopNum).deviceQuantities(currentSelection) = Val(txtInput.Text)
        ' The new quantity is stored before the loop total is recomputed, so the total includes
        ' it; on failure the quantity is zeroed again below.
        frmMain.totalDeviceCount(loopNum)
        If loopArray(loopNum).totalDeviceCount <= MAX_DEVICES Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox("Device count exceeded for this loop, device count not set.", _
             MsgBoxStyle.Information, "Loop Device Count Exceeded")
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            loopArray(loopNum).deviceQuantities(currentSelection) = 0
        End If

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel leaves the stored quantity as it was.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub input_Shown(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Me.Shown

        ' The label and maxAllowed both rely on currentSelection already pointing at the chosen
        ' device type.
        lblProduct.Text = deviceArray(currentSelection).description
        txtInput.Focus()
        determineMaximumAllowed()

        ' Must follow determineMaximumAllowed, since maxAllowed is only set there.
        LabelMaximum.Text = "(Maximum: " & maxAllowed & ")"

    End Sub

    ''' <summary>
    ''' Must be called before the form is shown, because the Shown handler computes the maximum for
    ''' this loop.
    ''' </summary>
    Public Sub setLoopNum(ByVal loopTemp As Integer)
        loopNum = loopTemp
    End Sub

    Private Sub input_Load(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    'Calulate the maximum devices allowed for each device type,
    'depending on input devices etc.
    Private Sub determineMaximumAllowed()


        ' Matching is on the exact description text, so any other text falls to Case Else and gets
        ' only its own constraint.
        Select Case deviceArray(currentSelection).description

            'Input devices
            Case "S4-34410 Single Channel Input Interface (inc. zone)", _
                 "S4-34410 Single Channel Input Interface (exc. zone)", _
                 "S4-34420 Single Channel Output Interface", _
                 "S4-34411 Medium Voltage Output Interface", _
                 "S4-34415 Medium Voltage Output Interface"

                ' Start from the selected type's constraint and subtract the loop's quantity of
                ' every group member, found by tree node key whose Tag holds the quantity index.
                ' Each key must exist in the tree, because Find otherwise returns an empty array
                ' and element 0 fails. The selected type's own quantity is then added back so its
                ' old value does not count against its new one. Example: constraint 10, group
                ' quantities 3, 2, 0, 1, 0 with the selected type holding 2, gives 10 - 6 + 2 = 6.
                maxAllowed = deviceArray(currentSelection).constraint
                Dim foundNodes() As TreeNode
                Dim deviceIndex As Integer

                '34410 inc. zone
                foundNodes = frmMain.TreeView1.Nodes.Find("S4-34410 Single Channel Input Interface (inc. zone)", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                '34410 exc. zone
                foundNodes = frmMain.TreeView1.Nodes.Find("S4-34410 Single Channel Input Interface (exc. zone)", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                '34420
                foundNodes = frmMain.TreeView1.Nodes.Find("S4-34420 Single Channel Output Interface", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                '34411
                foundNodes = frmMain.TreeView1.Nodes.Find("S4-34411 Medium Voltage Output Interface", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                '34415
                foundNodes = frmMain.TreeView1.Nodes.Find("S4-34415 Medium Voltage Output Interface", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                'Add back on the device count for the device type required
                'as was just subtracted.
                maxAllowed += loopArray(loopNum).deviceQuantities(currentSelection)
                ' Lists every group member, since the entry fails on their combined count.
                errorString = "Combined count exceeded for these device types, device count not set." & vbNewLine & vbNewLine
                errorString &= "S4-34410 Single Channel Input Interface (inc. zone)" & vbNewLine
                errorString &= "S4-34410 Single Channel Input Interface (exc. zone)" & vbNewLine
                errorString &= "S4-34411 Medium Voltage Output Interface" & vbNewLine
                errorString &= "S4-34415 Medium Voltage Output Interface" & vbNewLine
                errorString &= "S4-34420 Single Channel Output Interface"

            Case "S4-34450 Four Channel I/O Interface (inc. zone)", _
                 "S4-34450 Four Channel I/O Interface (exc. zone)", _
                 "34440 Mains Powered Interface"

                ' Same scheme as the first group, applied to three types.
                maxAllowed = deviceArray(currentSelection).constraint

                Dim foundNodes() As TreeNode
                Dim deviceIndex As Integer

                '34450 inc. zone
                foundNodes = frmMain.TreeView1.Nodes.Find("S4-34450 Four Channel I/O Interface (inc. zone)", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                '34450 exc. zone
                foundNodes = frmMain.TreeView1.Nodes.Find("S4-34450 Four Channel I/O Interface (exc. zone)", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                '34440
                foundNodes = frmMain.TreeView1.Nodes.Find("34440 Mains Powered Interface", True)
                deviceIndex = foundNodes(0).Tag
                maxAllowed -= loopArray(loopNum).deviceQuantities(deviceIndex)

                'Add back on the device count for the device type required
                'as was just subtracted.
                maxAllowed += loopArray(loopNum).deviceQuantities(currentSelection)
                errorString = "Combined count exceeded for these device types, device count not set." & vbNewLine & vbNewLine
                errorString &= "34440 Mains Powered Interface" & vbNewLine
                errorString &= "S4-34450 Four Channel I/O Interface (exc. zone)" & vbNewLine
                errorString &= "S4-34450 Four Channel I/O Interface (inc. zone)"

            Case Else

                ' Types outside both groups are limited only by their own constraint, regardless
                ' of what else is on the loop.
                maxAllowed = deviceArray(currentSelection).constraint
                errorString = "Count exceeded for this device type, device count not set."


        End Select
    End Sub

End Class
