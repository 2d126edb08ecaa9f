''' <summary>
''' This is the battle against a wild Zigzagoon. Each click is one turn: the starter's move and one
''' random reply, either Tackle or Growl. Win and loss are both detected through the health bars
''' throwing on underflow, or on a hit that empties them.
''' </summary>
Public Class frmZigzagoon
    ''' <summary>
    ''' Sets up the battle for the chosen starter: intStarter 1 picks Treecko, 2 picks Mudkip and
    ''' any other value picks Torchic. Each branch loads the back sprite, fills the starter's health
    ''' bar, shows only that starter's two move buttons and zeroes the stage counters that the click
    ''' handlers read.
    ''' </summary>
    Private Sub frmZigzagoon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If intStarter = 1 Then
            picYou.Image = My.Resources.Treecko_back
            ' Maximum is set before Value so the full-health value is inside the bar's range when
            ' it is assigned. The faint checks later count down from this value.
            prgStarter.Maximum = 19
            prgStarter.Value = 19
            ' Treecko gets Leer and Pound. The other buttons are hidden so that only btnLeer_Click
            ' and btnPound_Click can run, and those two handlers use Treecko's stats and messages.
            btnGrowl.Hide()
            btnLeer.Show()
            btnPound.Show()
            btnTackle.Hide()
            btnScratch.Hide()
            ' Zigzagoon's Growl count and the Leer count restart at zero, so each battle starts
            ' from the first entry of its stage table. Treecko never uses Growl, so
            ' intGrowlUsedYou is not touched in this branch.
            intGrowlUsedGoon = 0
            intLeerUsed = 0
            MessageBox.Show("Wild Zigzagoon Appeared! Go Treecko!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intStarter = 2 Then
            picYou.Image = My.Resources.Mudkip_back
            prgStarter.Maximum = 20
            prgStarter.Value = 20
            ' Mudkip gets Growl and Tackle. btnTackle_Click reads only Mudkip's stats, and
            ' btnGrowl_Click picks Mudkip's stats when intStarter is 2.
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Hide()
            btnTackle.Show()
            ' Both counters restart, so the first Growl from either side uses the first entry of
            ' its table.
            intGrowlUsedGoon = 0
            intGrowlUsedYou = 0
            MessageBox.Show("Wild Zigzagoon Appeared! Go Mudkip!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Torchic covers any intStarter other than 1 or 2. btnGrowl_Click treats every value
            ' other than 2 as Torchic, which matches this branch.
            picYou.Image = My.Resources.Torchic_back
            prgStarter.Maximum = 19
            prgStarter.Value = 19
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Show()
            btnTackle.Hide()
            intGrowlUsedGoon = 0
            intGrowlUsedYou = 0
            MessageBox.Show("Wild Zigzagoon Appeared! Go Torchic!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs one turn when Mudkip or Torchic uses Growl. Zigzagoon replies first with a random
    ''' Tackle or Growl, then the player's Growl lowers Zigzagoon's attack. Because the drop comes
    ''' after the reply, a Tackle on the same turn still uses the old attack, and the lower value
    ''' only affects later turns. Growl deals no damage, so this handler can end the battle only by
    ''' the starter fainting.
    ''' </summary>
    Private Sub btnGrowl_Click(sender As Object, e As EventArgs) Handles btnGrowl.Click
        ' The count goes up at the start of the turn, but its effect is applied at the end of the
        ' handler. If the starter faints first, the effect is skipped.
        intGrowlUsedYou += 1
        Dim intRNG1 As Integer
        Dim intAttack1 As Integer
        Dim intAccuracy As Integer

        ' intRNG1 decides Zigzagoon's reply: 1 means Tackle and any other value means Growl.
        intRNG1 = RNG.Next(1, 3)
        ' intAccuracy is a percentage roll starting at 85 that scales the reply's damage; the
        ' damage formula divides it by 100.
        intAccuracy = RNG.Next(85, 101)

        ' Any intStarter other than 2 is handled as Torchic, matching the Load branches that show
        ' btnGrowl.
        If intStarter = 2 Then
            If intRNG1 = 1 Then
                ' Damage is ((4 × attack × 50 / defense) / 50 + 2) × roll / 100, which is (4 ×
                ' attack / defense + 2) × roll / 100. The result is a Double, rounded to the
                ' nearest Integer on assignment, with ties going to even. Example: if attack
                ' equals defense, 4 + 2 = 6, which gives 5.1 → 5 at a roll of 85 and 6 at a roll
                ' of 100. The +2 term keeps every hit at 2 or more, because even a tiny attack
                ' gives 2 × 0.85 = 1.7, which rounds to 2.
                intAttack1 = ((((4 * dbl5ZigzagoonBaseAttack * 50) / dbl5MudkipBaseDefense) / 50) + 2) * intAccuracy / 100

                Try
                    ' ProgressBar.Value throws ArgumentOutOfRangeException when set below Minimum,
                    ' so the catch block is how a faint is detected. A hit that lands exactly on 0
                    ' does not throw by itself, so the next line throws for it: the starter faints
                    ' on any hit that empties the bar.
                    prgStarter.Value -= intAttack1
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()

                    ' Reached only when the starter survives; by then the bar has already dropped.
                    MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    ' The message is repeated here because the throw skipped the one inside the
                    ' Try.
                    MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' When the subtraction itself threw, the assignment never happened and the bar
                    ' still shows its old value, so it is forced to 0 here. In the exact-zero case
                    ' it is already 0.
                    prgStarter.Value = 0

                    MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' Losing hides this battle and the other forms named here and shows the
                    ' game-over form. Exit Sub then stops the turn, so the player's Growl below is
                    ' not applied.
                    Me.Hide()

                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmWurmple.Hide()
                    Exit Sub
                End Try
            Else
                ' intGrowlUsedGoon counts Zigzagoon's Growls across turns and across handlers.
                ' Each count maps to a fixed attack value instead of scaling the current one: the
                ' 1st Growl sets 7.26, the 2nd sets 5.5, and so on down to 2.75 at the 6th.
                intGrowlUsedGoon += 1
                If intGrowlUsedGoon = 1 Then
                    dbl5MudkipBaseAttack = 7.26
                    MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 2 Then
                    dbl5MudkipBaseAttack = 5.5
                    MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 3 Then
                    dbl5MudkipBaseAttack = 4.4
                    MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 4 Then
                    dbl5MudkipBaseAttack = 3.63
                    MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 5 Then
                    dbl5MudkipBaseAttack = 3.19
                    MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 6 Then
                    dbl5MudkipBaseAttack = 2.75
                    MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' From the 7th Growl on, the value stays at 2.75 and only the message changes.
                    ' The counter keeps growing but no longer has any effect.
                    dbl5MudkipBaseAttack = 2.75
                    MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            ' Torchic's side of the turn mirrors Mudkip's. It reads Torchic's defense and lowers
            ' Torchic's attack, which btnScratch_Click uses later.
            If intRNG1 = 1 Then
                intAttack1 = ((((4 * dbl5ZigzagoonBaseAttack * 50) / dbl5TorchicBaseDefense) / 50) + 2) * intAccuracy / 100

                Try
                    prgStarter.Value -= intAttack1
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()

                    MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    prgStarter.Value = 0

                    MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Me.Hide()

                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmWurmple.Hide()
                    Exit Sub
                End Try
            Else
                ' This uses the same counter and table as the Mudkip branch; only intStarter
                ' decides whose attack is lowered.
                intGrowlUsedGoon += 1
                If intGrowlUsedGoon = 1 Then
                    dbl5TorchicBaseAttack = 7.26
                    MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 2 Then
                    dbl5TorchicBaseAttack = 5.5
                    MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 3 Then
                    dbl5TorchicBaseAttack = 4.4
                    MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 4 Then
                    dbl5TorchicBaseAttack = 3.63
                    MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 5 Then
                    dbl5TorchicBaseAttack = 3.19
                    MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 6 Then
                    dbl5TorchicBaseAttack = 2.75
                    MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl5TorchicBaseAttack = 2.75
                    MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If

        ' The player's Growl has its own count, intGrowlUsedYou, which maps to Zigzagoon's attack:
        ' 5.28, 4, 3.2, 2.64, about 2.31, then 2 from the 6th use on. Every later Zigzagoon Tackle
        ' formula in this form reads the lowered value.
        If intGrowlUsedYou = 1 Then
            If intStarter = 2 Then
                dbl5ZigzagoonBaseAttack = 5.28
                MessageBox.Show("Mudkip Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5ZigzagoonBaseAttack = 5.28
                MessageBox.Show("Torchic Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf intGrowlUsedYou = 2 Then
            If intStarter = 2 Then
                dbl5ZigzagoonBaseAttack = 4
                MessageBox.Show("Mudkip Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5ZigzagoonBaseAttack = 4
                MessageBox.Show("Torchic Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf intGrowlUsedYou = 3 Then
            If intStarter = 2 Then
                dbl5ZigzagoonBaseAttack = 3.2
                MessageBox.Show("Mudkip Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5ZigzagoonBaseAttack = 3.2
                MessageBox.Show("Torchic Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf intGrowlUsedYou = 4 Then
            If intStarter = 2 Then
                dbl5ZigzagoonBaseAttack = 2.64
                MessageBox.Show("Mudkip Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5ZigzagoonBaseAttack = 2.64
                MessageBox.Show("Torchic Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf intGrowlUsedYou = 5 Then
            If intStarter = 2 Then
                dbl5ZigzagoonBaseAttack = 2.31
                MessageBox.Show("Mudkip Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5ZigzagoonBaseAttack = 2.32
                MessageBox.Show("Torchic Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf intGrowlUsedYou = 6 Then
            If intStarter = 2 Then
                dbl5ZigzagoonBaseAttack = 2
                MessageBox.Show("Mudkip Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5ZigzagoonBaseAttack = 2
                MessageBox.Show("Torchic Used Growl! Foe Zigzagoon's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' The 7th and later uses leave the attack at the floor of 2 and only change the
            ' message.
            If intStarter = 2 Then
                dbl5ZigzagoonBaseAttack = 2
                MessageBox.Show("Mudkip Used Growl! Foe Zigzagoon's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5ZigzagoonBaseAttack = 2
                MessageBox.Show("Torchic Used Growl! Foe Zigzagoon's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one Treecko turn with Leer. The defense drop is applied first, then Zigzagoon replies.
    ''' Leer deals no damage, so this handler can end the battle only by Treecko fainting.
    ''' </summary>
    Private Sub btnLeer_Click(sender As Object, e As EventArgs) Handles btnLeer.Click
        ' intLeerUsed counts Treecko's Leers, and each count picks a fixed defense value for
        ' Zigzagoon. btnPound_Click divides by that defense, so a lower defense means a bigger
        ' Pound.
        intLeerUsed = intLeerUsed + 1
        Dim intRNG1 As Integer
        Dim intAttack1 As Integer
        Dim intAccuracy As Integer

        intRNG1 = RNG.Next(1, 3)
        intAccuracy = RNG.Next(85, 101)

        ' Example: after the first Leer the defense is 5.94. A Pound with Treecko's attack at 7.26
        ' then gives (4 × 7.26 × 40 / 5.94) / 50 + 2 ≈ 5.91 before the roll. That becomes 6 at a
        ' roll of 100 and 5.02 → 5 at a roll of 85.
        If intLeerUsed = 1 Then
            dbl5ZigzagoonBaseDefense = 5.94
            MessageBox.Show("Treecko Used Leer! Foe Zigzagoon's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 2 Then
            dbl5ZigzagoonBaseDefense = 4.5
            MessageBox.Show("Treecko Used Leer! Foe Zigzagoon's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 3 Then
            dbl5ZigzagoonBaseDefense = 3.6
            MessageBox.Show("Treecko Used Leer! Foe Zigzagoon's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 4 Then
            dbl5ZigzagoonBaseDefense = 2.97
            MessageBox.Show("Treecko Used Leer! Foe Zigzagoon's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 5 Then
            dbl5ZigzagoonBaseDefense = 2.61
            MessageBox.Show("Treecko Used Leer! Foe Zigzagoon's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 6 Then
            dbl5ZigzagoonBaseDefense = 2.25
            MessageBox.Show("Treecko Used Leer! Foe Zigzagoon's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' From the 7th Leer on, the defense stays at 2.25.
            dbl5ZigzagoonBaseDefense = 2.25
            MessageBox.Show("Treecko Used Leer! Foe Zigzagoon's Defense Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The reply comes after the Leer, but Leer changes only Zigzagoon's defense. Zigzagoon's
        ' Tackle does not read that value, so the order does not change the damage Treecko takes
        ' this turn.
        If intRNG1 = 1 Then
            ' This uses Treecko's defense and the single roll drawn for this turn.
            intAttack1 = ((((4 * dbl5ZigzagoonBaseAttack * 50) / dbl5TreeckoBaseDefense) / 50) + 2) * intAccuracy / 100

            Try
                prgStarter.Value -= intAttack1
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()

                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                prgStarter.Value = 0

                MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Me.Hide()

                frmStarter.Hide()
                frmGameOver.Show()
                frmWurmple.Hide()
                Exit Sub
            End Try
        Else
            ' Zigzagoon's Growl lowers Treecko's attack through the same fixed table the other
            ' handlers use. In this form, only Pound reads Treecko's attack.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                dbl5TreeckoBaseAttack = 7.26
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl5TreeckoBaseAttack = 5.5
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl5TreeckoBaseAttack = 4.4
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl5TreeckoBaseAttack = 3.63
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl5TreeckoBaseAttack = 3.19
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl5TreeckoBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5TreeckoBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one Torchic turn with Scratch: Zigzagoon acts first, then Torchic hits. If Torchic
    ''' faints during Zigzagoon's part, Exit Sub ends the turn before Scratch is computed, so a lost
    ''' turn never also reaches the win path.
    ''' </summary>
    Private Sub btnScratch_Click(sender As Object, e As EventArgs) Handles btnScratch.Click
        Dim intRNG1 As Integer
        Dim intAttack1 As Integer
        Dim intAttack2 As Integer
        Dim intAccuracy1 As Integer
        Dim intAccuracy2 As Integer

        ' Three rolls are drawn per turn: intAccuracy2 scales Scratch, intRNG1 picks Zigzagoon's
        ' move and intAccuracy1 scales its Tackle. They come from the same generator in this
        ' order, so reordering them changes which value each one gets from a given sequence.
        intAccuracy2 = RNG.Next(85, 101)
        intRNG1 = RNG.Next(1, 3)
        intAccuracy1 = RNG.Next(85, 101)

        ' 1 means Tackle and any other value means Growl.
        If intRNG1 = 1 Then
            intAttack1 = ((((4 * dbl5ZigzagoonBaseAttack * 50) / dbl5TorchicBaseDefense) / 50) + 2) * intAccuracy1 / 100

            Try
                prgStarter.Value -= intAttack1
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()

                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch Ex As Exception
                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                prgStarter.Value = 0

                MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Me.Hide()

                frmStarter.Hide()
                frmGameOver.Show()
                frmWurmple.Hide()
                Exit Sub
            End Try
        Else
            ' A Growl here lowers Torchic's attack before Scratch is computed below, so it weakens
            ' this turn's hit. In btnGrowl_Click, by contrast, the player's drop comes last.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                dbl5TorchicBaseAttack = 7.26
                MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl5TorchicBaseAttack = 5.5
                MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl5TorchicBaseAttack = 4.4
                MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl5TorchicBaseAttack = 3.63
                MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl5TorchicBaseAttack = 3.19
                MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl5TorchicBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5TorchicBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Torchic's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' Scratch uses power 40 where Zigzagoon's Tackle uses 50, so its core term is 3.2 × attack
        ' / defense. Example: if attack equals defense, 3.2 + 2 = 5.2, which gives 4.42 → 4 at a
        ' roll of 85 and 5 at a roll of 100.
        intAttack2 = ((((4 * dbl5TorchicBaseAttack * 40) / dbl5ZigzagoonBaseDefense) / 50) + 2) * intAccuracy2 / 100

        Try
            ' The same rule applies to the opponent's bar: a hit to zero or past it counts as the
            ' win.
            prgZigzagoonHP.Value -= intAttack2
            If prgZigzagoonHP.Value = 0 Then Throw New ArgumentOutOfRangeException()

            MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            ' The message is repeated because the throw skipped the one inside the Try.
            MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' As on the starter's side, a subtraction that throws leaves the old value in place,
            ' so the bar is set to 0 explicitly.
            prgZigzagoonHP.Value = 0

            MessageBox.Show("Zigzagoon Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' The level-up messages only display text; no value in this form changes with them.
            MessageBox.Show("Torchic Leveled Up To Level 6!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            MessageBox.Show("Torchic Learned Ember!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' An intBoss of 3 sends the game to frmBossWurmple, and any other value returns it to
            ' frmWurmple. Every other form named here is hidden, so only the target form stays
            ' visible.
            If intBoss = 3 Then
                frmBossWurmple.Show()
                frmStarter.Hide()
                frmGameOver.Hide()
                frmWurmple.Hide()
                Me.Hide()
            Else
                frmBossWurmple.Hide()
                frmStarter.Hide()
                frmGameOver.Hide()
                frmWurmple.Show()
                Me.Hide()
            End If
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs Mudkip's Tackle turn, laid out like btnScratch_Click: rolls first, then Zigzagoon's
    ''' reply, then Mudkip's hit. Mudkip's Tackle uses power 50, so its core term is 4 × attack /
    ''' defense instead of Scratch's 3.2 × attack / defense.
    ''' </summary>
    Private Sub btnTackle_Click(sender As Object, e As EventArgs) Handles btnTackle.Click
        Dim intRNG1 As Integer
        Dim intAttack1 As Integer
        Dim intAttack2 As Integer
        Dim intAccuracy1 As Integer
        Dim intAccuracy2 As Integer

        intAccuracy2 = RNG.Next(85, 101)
        intRNG1 = RNG.Next(1, 3)
        intAccuracy1 = RNG.Next(85, 101)

        If intRNG1 = 1 Then
            ' This uses Mudkip's defense, and the roll intAccuracy1 applies to this reply only.
            intAttack1 = ((((4 * dbl5ZigzagoonBaseAttack * 50) / dbl5MudkipBaseDefense) / 50) + 2) * intAccuracy1 / 100

            Try
                prgStarter.Value -= intAttack1
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()

                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                prgStarter.Value = 0

                MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Me.Hide()

                frmStarter.Hide()
                frmGameOver.Show()
                frmWurmple.Hide()
                Exit Sub
            End Try
        Else
            ' This lowers Mudkip's attack before intAttack2 is computed, so a Growl this turn
            ' already weakens Mudkip's hit below.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                dbl5MudkipBaseAttack = 7.26
                MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl5MudkipBaseAttack = 5.5
                MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl5MudkipBaseAttack = 4.4
                MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl5MudkipBaseAttack = 3.63
                MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl5MudkipBaseAttack = 3.19
                MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl5MudkipBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5MudkipBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Mudkip's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' Example: with Mudkip's attack at 5.5 against a defense of 5.5, the core term is 4, plus
        ' 2 gives 6. That becomes 5.1 → 5 at a roll of 85 and 6 at a roll of 100.
        intAttack2 = ((((4 * dbl5MudkipBaseAttack * 50) / dbl5ZigzagoonBaseDefense) / 50) + 2) * intAccuracy2 / 100

        Try
            prgZigzagoonHP.Value -= intAttack2
            ' Reaching exactly 0 also throws, so any hit that empties Zigzagoon's bar takes the
            ' win path.
            If prgZigzagoonHP.Value = 0 Then Throw New ArgumentOutOfRangeException()

            MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            prgZigzagoonHP.Value = 0

            MessageBox.Show("Zigzagoon Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            MessageBox.Show("Mudkip Leveled Up To Level 6!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            MessageBox.Show("Mudkip Learned Water Gun!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' After a win, routing works the same way as in btnScratch_Click.
            If intBoss = 3 Then
                frmBossWurmple.Show()
                frmStarter.Hide()
                frmGameOver.Hide()
                frmWurmple.Hide()
                Me.Hide()
            Else
                frmBossWurmple.Hide()
                frmStarter.Hide()
                frmGameOver.Hide()
                frmWurmple.Show()
                Me.Hide()
            End If
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Treecko's Pound turn reverses the order of the other attack handlers: Treecko hits first,
    ''' and Zigzagoon replies only if it survives. A win therefore exits before any reply, and a
    ''' Growl received this turn lowers Treecko's attack only for later Pounds.
    ''' </summary>
    Private Sub btnPound_Click(sender As Object, e As EventArgs) Handles btnPound.Click
        Dim intRNG1 As Integer
        Dim intAttack1 As Integer
        Dim intAttack2 As Integer
        Dim intAccuracy1 As Integer
        Dim intAccuracy2 As Integer

        intAccuracy2 = RNG.Next(85, 101)
        intRNG1 = RNG.Next(1, 3)
        intAccuracy1 = RNG.Next(85, 101)

        ' Pound uses power 40 like Scratch. It divides by Zigzagoon's defense, which only
        ' btnLeer_Click lowers.
        intAttack2 = ((((4 * dbl5TreeckoBaseAttack * 40) / dbl5ZigzagoonBaseDefense) / 50) + 2) * intAccuracy2 / 100

        Try
            prgZigzagoonHP.Value -= intAttack2
            If prgZigzagoonHP.Value = 0 Then Throw New ArgumentOutOfRangeException()

            MessageBox.Show("Treecko Used Pound!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Treecko Used Pound!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            prgZigzagoonHP.Value = 0

            MessageBox.Show("Zigzagoon Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            MessageBox.Show("Treecko Leveled Up To Level 6!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            MessageBox.Show("Treecko Learned Absorb!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            If intBoss = 3 Then
                frmBossWurmple.Show()
                frmStarter.Hide()
                frmGameOver.Hide()
                frmWurmple.Hide()
                Me.Hide()
            Else
                frmBossWurmple.Hide()
                frmStarter.Hide()
                frmGameOver.Hide()
                frmWurmple.Show()
                Me.Hide()
            End If
            ' This Exit Sub is what skips Zigzagoon's reply after it faints.
            Exit Sub
        End Try

        ' This is Zigzagoon's reply to Pound: 1 means Tackle and any other value means Growl.
        If intRNG1 = 1 Then
            intAttack1 = ((((4 * dbl5ZigzagoonBaseAttack * 50) / dbl5TreeckoBaseDefense) / 50) + 2) * intAccuracy1 / 100

            Try
                prgStarter.Value -= intAttack1
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()

                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch Ex As Exception
                MessageBox.Show("Zigzagoon Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                prgStarter.Value = 0

                MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                ' Losing hides the battle and shows the game-over form, and the turn ends here.
                Me.Hide()

                frmStarter.Hide()
                frmGameOver.Show()
                frmWurmple.Hide()
                Exit Sub
            End Try
        Else
            ' This uses the same counter and table as btnLeer_Click, so Growls received on Leer
            ' turns and on Pound turns add up together.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                dbl5TreeckoBaseAttack = 7.26
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl5TreeckoBaseAttack = 5.5
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl5TreeckoBaseAttack = 4.4
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl5TreeckoBaseAttack = 3.63
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl5TreeckoBaseAttack = 3.19
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl5TreeckoBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl5TreeckoBaseAttack = 2.75
                MessageBox.Show("Zigzagoon Used Growl! Treecko's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub
End Class
