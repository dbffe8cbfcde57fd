''' <summary>
''' Opens two tool windows as owned, modeless forms from a menu, reusing each form's single instance
''' and recreating it only after it has been closed and disposed; Quit closes the menu.
''' </summary>
Public Class frmMenu

    Dim frmTE As New frmAxeEditTE
    Dim frmIR As New frmIRFinder


    Private Sub btnTextChanger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextChanger.Click
        ' A closed modeless form is disposed and cannot be shown again, so a fresh instance
        ' replaces it.
        If frmTE.IsDisposed Then
            frmTE = New frmAxeEditTE
        End If

        ' Passing Me makes the menu the owner, so this window stays above it and closes with it.
        frmTE.Show(Me)
    End Sub

    Private Sub btnIRFinder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIRFinder.Click
        If frmIR.IsDisposed Then
            frmIR = New frmIRFinder
        End If

        frmIR.Show(Me)
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Me.Close()
    End Sub

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
