''' <summary>
''' Lets the player pick one of three starters by clicking its picture and confirming in a Yes/No
''' box. A confirmed pick stores 1, 2 or 3 in intStarter, a variable declared outside this class,
''' then hides this form and frmGameOver and shows frmZigzagoon. Declining sets intStarter back to 0
''' and leaves this form on screen, so the player can choose again. When the form loads, it fills
''' the Ember array with three resource images.
''' </summary>
Public Class frmStarter
    Private Sub picTreecko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTreecko.Click

        ' With YesNo buttons, the result is Yes or No, so the Else branch handles every decline.
        Dim Choice As DialogResult
        Choice = MessageBox.Show("You want Treecko?", "Are You Sure?", _
        MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question)

        If Choice = DialogResult.Yes Then
            ' The codes are Treecko = 1, Mudkip = 2 and Torchic = 3, and 0 means no starter is
            ' chosen.
            intStarter = 1
            Me.Hide()
            frmGameOver.Hide()
            frmZigzagoon.Show()
        Else
            ' Declining resets intStarter to 0, which clears any earlier confirmed pick.
            intStarter = 0
            Me.Show()
            frmGameOver.Hide()
            frmZigzagoon.Hide()
        End If
    End Sub

    Private Sub picMudkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMudkip.Click
        Dim Choice As DialogResult
        Choice = MessageBox.Show("You want Mudkip?", "Are You Sure?", _
MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question)

        If Choice = DialogResult.Yes Then
            intStarter = 2
            Me.Hide()
            frmGameOver.Hide()
            frmZigzagoon.Show()
            frmWurmple.Hide()
        Else
            intStarter = 0
            Me.Show()
            frmGameOver.Hide()
            frmZigzagoon.Hide()
            frmWurmple.Hide()
        End If
    End Sub

    Private Sub picTorchic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTorchic.Click
        Dim Choice As DialogResult
        Choice = MessageBox.Show("You want Torchic?", "Are You Sure?", _
MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question)

        If Choice = DialogResult.Yes Then
            intStarter = 3
            Me.Hide()
            frmGameOver.Hide()
            frmZigzagoon.Show()
            frmWurmple.Hide()
        Else
            intStarter = 0
            Me.Show()
            frmGameOver.Hide()
            frmZigzagoon.Hide()
            frmWurmple.Hide()
        End If
    End Sub

    Private Sub frmStarter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Adds Pictures to array
        Ember(0) = My.Resources.ember_0
        Ember(1) = My.Resources.ember_1
        Ember(2) = My.Resources.ember_2
    End Sub
End Class
