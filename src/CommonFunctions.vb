''' <summary>
''' Fades a form in or out by changing its Opacity in steps of 0.1, at most ten times, repainting
''' and sleeping 10 ms after each step.
''' </summary>
Module CommonFunctions

    'fade screens in and out subroutine
    Public Sub fade(ByRef formToFade As Form, ByVal out As Boolean)
        Dim counter As Integer
        For counter = 1 To 10
            If out = True Then
                ' Each pass checks before stepping, so a form that is already faded or opaque ends
                ' the loop at once.
                If formToFade.Opacity > 0.1 Then
                    formToFade.Opacity -= 0.1
                Else
                    Exit For
                End If
            Else
                If formToFade.Opacity < 1 Then
                    formToFade.Opacity += 0.1
                Else
                    Exit For
                End If
            End If
            formToFade.Refresh()
            Threading.Thread.Sleep(10)
        Next
    End Sub


End Module
