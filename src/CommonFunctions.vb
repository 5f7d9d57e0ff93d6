''' <summary>
''' Steps a form's Opacity by 0.1 toward transparent or opaque, redrawing and pausing 10 ms per
''' step, which blocks the calling thread for up to about 100 ms.
''' </summary>
Module CommonFunctions
    Public Sub fade(ByRef formToFade As Form, ByVal out As Boolean)
        Dim animate As Integer

        For animate = 1 To 10
            If out Then
                ' Fading out stops once opacity is no more than 0.1, leaving the form faintly
                ' visible.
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
