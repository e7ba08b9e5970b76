Public Class currentEntry

    Private title As String
    Private prompt As String
    Private minCurrent As Double
    Private maxCurrent As Double
    Private originalCurrent As Double
    Public current As Double

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        closeForm(Val(txtCurrent.Text))

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        closeForm(originalCurrent)

    End Sub

    Private Sub txtCurrent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrent.TextChanged
        ' Only a value over the maximum is cleared, as further digits cannot bring it back. One
        ' under the minimum may still grow into range, and closeForm deals with it if it does not.
        If Val(txtCurrent.Text) > maxCurrent Then
            txtCurrent.Text = ""
        End If
    End Sub

    Public Sub initialiseForm(ByVal title As String, ByVal prompt As String, ByVal minI As Double, _
                              ByVal maxI As Double, ByVal currentI As Double, ByVal currentLeft As Double)


        Me.Text = title
        originalCurrent = currentI
        txtCurrent.Text = ""
        lblPrompt.Text = prompt
        minCurrent = minI
        maxCurrent = maxI

        ' The maximum is the lower of maxI and currentLeft, e.g. maxI 20 and currentLeft 12.5 give
        ' 12.5.
        If currentLeft < maxI Then
            maxCurrent = currentLeft        'if not enough current left for higher max then just pass whats left
            ToolTip1.SetToolTip(txtCurrent, "Min current: " & minI & "mA" & vbNewLine & "Max current: " & currentLeft & "mA")
        Else
            ToolTip1.SetToolTip(txtCurrent, "Min current: " & minI & "mA" & vbNewLine & "Max current: " & maxI & "mA")
        End If

        lblMaxMin.Text = Format(maxCurrent, "(Max ##0.00mA    ") + Format(minCurrent, "Min ##0.00mA)")

        ' This blocks until closeForm closes the form, so current is set when this returns.
        Me.ShowDialog()     'Show form modally

    End Sub

    Private Sub currentEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is set, so Enter reaches the form even while txtCurrent has focus.
        If e.KeyCode = Keys.Enter Then
            closeForm(Val(txtCurrent.Text))

        End If

    End Sub

    Private Sub closeForm(ByVal currentParam As Double)     'Use this private method when OK or cancel is pressed
        ' An entry under the minimum, as empty text is once the minimum is above 0, keeps the
        ' original current.
        If currentParam < minCurrent Then currentParam = originalCurrent
        current = currentParam                              'Return the current entered
        txtCurrent.Focus()
        Me.Close()
    End Sub

End Class
