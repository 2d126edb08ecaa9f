''' <summary>
''' Boss battle against Wurmple. Each move button click plays one full turn for both sides: turn
''' order, damage, stat drops and the burn are all handled inside the click handlers. Health is the
''' ProgressBar values themselves, with no separate field.
''' </summary>
Public Class frmBossWurmple
    ''' <summary>
    ''' Sets up the chosen starter's sprite, health bar and move buttons, and resets that starter's
    ''' stat-move counter.
    ''' </summary>
    Private Sub frmWurmple_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load Boss Wurmple Battle
        If intStarter = 1 Then
            ' intStarter is set outside this form. A value of 1 selects Treecko, 2 selects Mudkip,
            ' and any other value falls to the Else branch and selects Torchic. The shared Growl
            ' handler tests the same value to choose between Mudkip and Torchic, so both places
            ' rely on this numbering.
            picYou.Image = My.Resources.Treecko_back
            ' Maximum must be set before Value. The designer leaves Maximum at 18, and assigning
            ' 20 to Value first would throw. The same order matters for Mudkip's 22 and Torchic's
            ' 21.
            prgStarter.Maximum = 20
            ' Starting Value at Maximum means full health. Absorb's heal later clamps to
            ' prgStarter.Maximum, so the Maximum set here is also Treecko's healing cap of 20.
            prgStarter.Value = 20
            ' The eight move buttons share three spots in grpBattle: Ember, Water Gun and Absorb
            ' overlap, as do Pound, Tackle and Scratch, and Growl and Leer. Each branch must hide
            ' every button this starter does not use, or they stack on each other.
            btnGrowl.Hide()
            ' Each button gets an explicit Show or Hide, so which button appears in each shared
            ' spot does not depend on its visibility in the designer. Treecko's visible set is
            ' Leer, Pound and Absorb, one in each spot.
            btnLeer.Show()
            btnPound.Show()
            btnTackle.Hide()
            btnScratch.Hide()
            btnAbsorb.Show()
            btnEmber.Hide()
            btnWaterGun.Hide()
            ' Leer's count selects the defence table entry, so it starts from zero for this
            ' battle.
            intLeerUsed = 0
            ' Load resets only the chosen starter's stat-move counter. intSSUsedWorm,
            ' dbl6WurmpleBaseAttack, dbl6WurmpleBaseDefense, prgWurmple and lblBurn are not
            ' touched here, so the battle starts with whatever they hold when the form loads.
            ' MessageBox.Show is modal, so this message must be dismissed before Load returns.
            MessageBox.Show("Wild Wurmple Appeared! Go Treecko!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf intStarter = 2 Then
            ' Mudkip's visible set is Growl, Tackle and Water Gun, one in each of the three shared
            ' spots.
            picYou.Image = My.Resources.Mudkip_back
            prgStarter.Maximum = 22
            prgStarter.Value = 22
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Hide()
            btnTackle.Show()
            btnAbsorb.Hide()
            btnEmber.Hide()
            btnWaterGun.Show()
            ' Growl's count selects the attack table entry, so it starts from zero for this
            ' battle.
            intGrowlUsedYou = 0
            ' Mudkip has no Leer button, so intLeerUsed is left as it is here, and none of
            ' Mudkip's handlers read it.
            MessageBox.Show("Wild Wurmple Appeared! Go Mudkip!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            ' Any intStarter value other than 1 or 2 reaches this branch, so Torchic is the
            ' fallback starter.
            picYou.Image = My.Resources.Torchic_back
            prgStarter.Maximum = 21
            prgStarter.Value = 21
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Show()
            btnTackle.Hide()
            btnAbsorb.Hide()
            btnEmber.Show()
            btnWaterGun.Hide()
            ' Torchic shares intGrowlUsedYou with Mudkip through the single btnGrowl handler.
            ' Resetting it here gives Torchic the full 5, 4, 3, 2 sequence from its first Growl.
            intGrowlUsedYou = 0
            MessageBox.Show("Wild Wurmple Appeared! Go Torchic!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    'Battle Buttons

    'Torchic Moves
    Private Sub btnScratch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScratch.Click
        'Generate an RNG for move accuracies.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' Only 1 is tested, meaning Wurmple uses Tackle. Any other result counts as String Shot,
        ' which raises intSSUsedWorm.
        Dim intHit As Integer = RNG.Next(1, 3)
        ' Each roll is divided by 100, so it scales damage to that percentage. intMultiplierYou
        ' plays the same part for the player's move.
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' Once String Shot has landed even once, Wurmple moves first on every later turn of the
        ' battle. Before that, the player's move always goes first.
        If intSSUsedWorm >= 1 Then
            ' intHit is rolled before either side acts, so Wurmple's choice of move does not
            ' depend on how the player's move turns out. In this branch Wurmple acts first, so a
            ' Tackle that faints Torchic ends the turn before Scratch is ever calculated.
            If intHit = 1 Then
                ' Wurmple's Tackle follows ((4.4 × attack × 50) / defence / 50 + 2) × roll / 100,
                ' rounded by CInt. With attack equal to defence this is 4.4 + 2 = 6.4. A roll of
                ' 85 gives 5.44, so 5 damage, and a roll of 100 gives 6.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    ' Setting ProgressBar.Value below Minimum throws, so a hit larger than the
                    ' remaining health drops into the Catch. That is the only place a faint is
                    ' handled, so a hit that leaves exactly 0 is thrown there too.
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    ' The thrown exception is caught by the Catch just below and never leaves this
                    ' handler. Its only job is to route a hit that leaves exactly 0 into the same
                    ' faint path as an overshoot.
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    ' This line runs only when Torchic survives the hit. The Catch repeats the
                    ' same text because the exception skips this line, so the player sees the move
                    ' message in either case before the faint message.
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    ' Catch ex As Exception catches every exception raised in the Try, not only
                    ' the range error. Any failure while updating the bar therefore ends in
                    ' Torchic fainting.
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Setting Value to 0 here empties the bar even when the subtraction threw and
                    ' left Value unchanged. Example: with 4 health, a 5-point Tackle asks for -1,
                    ' which throws, and the bar still reads 4 until this line.
                    prgStarter.Value = 0
                    MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Losing hides this form along with frmStarter and frmZigzagoon, and shows
                    ' frmGameOver.
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    ' Exit Sub ends the turn here, so Scratch and the burn tick below never run
                    ' against Wurmple while this form is hidden.
                    Exit Sub
                End Try
                ' Scratch uses 40 where Tackle uses 50. With attack equal to defence, 3.52 + 2 =
                ' 5.52, giving 5 damage at a roll of 85 and 6 at 100.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TorchicBaseAttack * 40) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
                Try
                    ' Example: if Scratch deals 5 and Wurmple has exactly 5 left, Value becomes 0
                    ' without an exception. The explicit throw on the next line then sends it to
                    ' the faint path.
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' As on the starter's side, this forces the bar to 0 even when the subtraction
                    ' threw and Value was never changed.
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Torchic Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Winning hides this form and shows frmRival. The level-up is only a message
                    ' here, and no stored level changes.
                    Me.Hide()
                    frmRival.Show()
                    ' Leaving here also skips the burn tick at the end of the handler, so a burn
                    ' message never follows a knockout by a direct hit.
                    Exit Sub
                End Try
            Else
                ' Only intSSUsedWorm >= 1 is ever tested, so a String Shot rolled after Wurmple
                ' already moves first has no further effect on turn order. The counter simply
                ' keeps growing.
                intSSUsedWorm = intSSUsedWorm + 1
                ' String Shot is announced before Scratch in this arm, so the messages keep
                ' Wurmple first even though its move deals no damage.
                MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' String Shot changes none of the values this formula reads, so Scratch deals the
                ' same damage here as it would in the Tackle arm for the same roll.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TorchicBaseAttack * 40) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Torchic Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
            End If
        Else
            ' In the player-first path, Scratch lands before Wurmple's move is resolved. A
            ' knockout here means Wurmple does not act at all this turn.
            Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TorchicBaseAttack * 40) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
            Try
                prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Torchic Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
            ' Wurmple's move follows Scratch here and uses the same intHit rolled at the top of
            ' the handler.
            If intHit = 1 Then
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                ' This is the String Shot that switches turn order. intSSUsedWorm is read only at
                ' the top of each handler, so the switch applies from the next click. Example:
                ' turn one rolls 2 and Scratch goes first; on turn two Wurmple goes first whatever
                ' it rolls.
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        ' The burn is stored only as lblBurn's colour. The label is white on the white form, so it
        ' stays invisible until Ember turns it red, and this check reads that colour. Only
        ' Torchic's three handlers apply this 2-point tick, after both sides have moved. A tick
        ' to 0 or past it counts as Wurmple fainting, just like a direct hit.
        If lblBurn.ForeColor = Color.Red Then
            Try
                ' Example: with 2 health left, the tick reaches 0 and the explicit throw sends
                ' Wurmple to the faint path. With 1 health left, asking for -1 makes the setter
                ' throw. Both cases end in the same Catch.
                prgWurmple.Value = prgWurmple.Value - 2
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Torchic Grew to Level 7", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' A knockout by burn leads to frmRival exactly as a knockout by a direct hit does,
                ' and Exit Sub ends the turn here.
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared by Mudkip and Torchic. intStarter = 2 selects Mudkip's defence and names, and any
    ''' other value selects Torchic's.
    ''' </summary>
    Private Sub btnGrowl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrowl.Click
        'Set Counter for buttonGrowl
        intGrowlUsedYou = intGrowlUsedYou + 1

        ' Growl rolls no damage, so only Wurmple's two rolls are drawn. The counter above is
        ' raised before any branch, so it has already gone up even when the turn ends in a faint
        ' before the table below is applied.
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)

        ' When Wurmple moves first, its Tackle below uses the attack from before this Growl. In
        ' the Else branch, Growl's table runs first, so the Tackle already uses the lowered value.
        If intSSUsedWorm >= 1 Then
            ' Each turn-order branch splits again on intStarter because the defence stat and the
            ' names in the messages differ. A value of 2 reads dbl6MudkipBaseDefense, and any
            ' other value reads dbl6TorchicBaseDefense.
            If intStarter = 2 Then
                If intHit = 1 Then
                    ' Example of a lowered attack: if Wurmple's attack is half of Mudkip's
                    ' defence, 4.4 × 0.5 = 2.2, plus 2 is 4.2. A roll of 100 gives 4, and a roll
                    ' of 85 gives 3.57, which rounds to 4.
                    Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                    Try
                        prgStarter.Value = prgStarter.Value - intDamageToYou
                        If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Catch ex As Exception
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        prgStarter.Value = 0
                        MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Hide()
                        frmStarter.Hide()
                        frmGameOver.Show()
                        frmZigzagoon.Hide()
                        Exit Sub
                    End Try
                Else
                    ' Wurmple already moves first here, so this String Shot only raises the
                    ' counter.
                    intSSUsedWorm = intSSUsedWorm + 1
                    MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                If intHit = 1 Then
                    ' This is the Torchic arm of the Wurmple-first path. It uses the same formula
                    ' with Torchic's defence and ends in the same game-over forms on a faint.
                    Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                    Try
                        prgStarter.Value = prgStarter.Value - intDamageToYou
                        If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Catch ex As Exception
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        prgStarter.Value = 0
                        MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Hide()
                        frmStarter.Hide()
                        frmGameOver.Show()
                        frmZigzagoon.Hide()
                        Exit Sub
                    End Try
                Else
                    intSSUsedWorm = intSSUsedWorm + 1
                    MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
            ' Growl writes fixed values rather than lowering the current one: 5, 4, 3, then 2 from
            ' the fourth use on. This means it also replaces any burn halving. From the seventh
            ' use, only the message changes, reporting the floor.
            If intGrowlUsedYou = 1 Then
                ' Within each table entry, the intStarter test changes only the name in the
                ' message. Both arms write the same value to dbl6WurmpleBaseAttack.
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 5
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 5
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 2 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 4
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 4
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 3 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 3
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 3
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 4 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 5 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 6 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' Once the count passes 6, every further Growl writes 2 again and shows the floor
                ' message. intGrowlUsedYou keeps rising with no upper limit, which changes nothing
                ' because every count above 6 lands here.
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

        Else

            ' Example of the player-first order: on the first Growl, 5 is written here, and
            ' Wurmple's Tackle a few lines below already reads 5 on the same turn.
            If intGrowlUsedYou = 1 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 5
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 5
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 2 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 4
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 4
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 3 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 3
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 3
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 4 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 5 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 6 Then
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                If intStarter = 2 Then
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl6WurmpleBaseAttack = 2
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            ' After the table, the Wurmple move is split on intStarter again for the same reason
            ' as in the Wurmple-first branch: different defence fields and different names.
            If intStarter = 2 Then
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                    Try
                        prgStarter.Value = prgStarter.Value - intDamageToYou
                        If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Catch ex As Exception
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        prgStarter.Value = 0
                        MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Hide()
                        frmStarter.Hide()
                        frmGameOver.Show()
                        frmZigzagoon.Hide()
                        Exit Sub
                    End Try
                Else
                    ' A String Shot rolled in this player-first path makes Wurmple move first from
                    ' the next click on, whichever starter is in battle.
                    intSSUsedWorm = intSSUsedWorm + 1
                    MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                    Try
                        prgStarter.Value = prgStarter.Value - intDamageToYou
                        If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Catch ex As Exception
                        MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        prgStarter.Value = 0
                        MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Hide()
                        frmStarter.Hide()
                        frmGameOver.Show()
                        frmZigzagoon.Hide()
                        Exit Sub
                    End Try
                Else
                    intSSUsedWorm = intSSUsedWorm + 1
                    MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
        ' This tick runs for both starters that have Growl. lblBurn is turned red only in
        ' btnEmber_Click, and Load shows that button only for Torchic.
        If lblBurn.ForeColor = Color.Red Then
            Try
                prgWurmple.Value = prgWurmple.Value - 2
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Torchic Grew to Level 7", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Torchic's special move follows the same turn shape as Scratch. Its damage comes from the
    ''' special stats with a 3× factor. After Ember lands, it may set the burn, which halves
    ''' Wurmple's attack once and turns on the 2-point tick at the end of this and Torchic's other
    ''' handlers.
    ''' </summary>
    Private Sub btnEmber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmber.Click
        'Generate an RNG for move accuracies.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        If intSSUsedWorm >= 1 Then
            If intHit = 1 Then
                ' Wurmple acts before Ember here, so its Tackle reads the attack as it stood
                ' before any burn this Ember might set.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
                ' Ember reads the special stats and multiplies by 1.5 and 2. With equal special
                ' attack and special defence, 5.52 × 3 = 16.56, giving 14 damage at a roll of 85
                ' and 17 at 100.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * 2 * intMultiplierYou / 100)
                Try
                    ' Ember deals roughly three times Scratch's damage for the same stats and
                    ' roll, so this is the path most likely to reach the knockout Catch.
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Torchic Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
                ' intBurnRate is only read here, so the burn lands only when it already holds 1.
                ' The first landing halves dbl6WurmpleBaseAttack, and an Ember on a burned
                ' Wurmple halves nothing more. A later Growl overwrites the result with its fixed
                ' table value.
                If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                    ' Changing the colour both records the burn and makes lblBurn visible. The
                    ' tick at the end of this same handler reads the colour, so the first 2-point
                    ' tick lands on the turn the burn is set.
                    lblBurn.ForeColor = Color.Red
                    ' Example: an attack of 4 after two Growls becomes 2 here. A later Growl would
                    ' write its table value over it.
                    dbl6WurmpleBaseAttack = dbl6WurmpleBaseAttack / 2
                End If
            Else
                ' In this arm Wurmple's String Shot is resolved and announced first, then Ember
                ' follows.
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * 2 * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Torchic Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
                ' This burn check is reached only if Ember did not knock Wurmple out, because the
                ' Catch exits first. The same holds for the Tackle arm above.
                If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                    lblBurn.ForeColor = Color.Red
                    dbl6WurmpleBaseAttack = dbl6WurmpleBaseAttack / 2
                End If
            End If
        Else
            ' In the player-first path, Ember lands before Wurmple's move is decided. A knockout
            ' here skips the burn roll, Wurmple's move and the tick.
            Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * 2 * intMultiplierYou / 100)
            Try
                prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Torchic Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
            ' In this player-first branch, the burn halves Wurmple's attack before its Tackle, so
            ' the drop counts this turn. In the Wurmple-first branches above, the Tackle uses the
            ' attack from before the burn.
            If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                lblBurn.ForeColor = Color.Red
                dbl6WurmpleBaseAttack = dbl6WurmpleBaseAttack / 2
            End If
            If intHit = 1 Then
                ' If the burn was set just above, this Tackle already reads the halved attack.
                ' Example: an attack of 4 becomes 2 before this line runs.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        If lblBurn.ForeColor = Color.Red Then
            Try
                ' Torchic's tick comes last in Ember as in Scratch and Growl, so Wurmple can faint
                ' from the burn even after surviving Ember itself.
                prgWurmple.Value = prgWurmple.Value - 2
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Torchic Grew to Level 7", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
        End If
    End Sub

    'Mudkip Moves
    Private Sub btnTackle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTackle.Click
        'Generate an RNG for move accuracies.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' Mudkip's handlers end without a burn tick, so Wurmple's health changes only through
        ' direct hits in Mudkip's battle.
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' In the Wurmple-first branch, both of Wurmple's possible moves come before Mudkip's, so
        ' Mudkip's Tackle is written once after the intHit split instead of in each arm.
        If intSSUsedWorm >= 1 Then
            If intHit = 1 Then
                ' Wurmple's Tackle reads dbl6MudkipBaseDefense here, which no shown code changes,
                ' so only Growl's lowering of Wurmple's attack reduces this damage.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Mudkip's Tackle uses 50, the same as Wurmple's, so with equal stats it deals 5 or 6
            ' damage.
            Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6MudkipBaseAttack * 50) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
            ' Mudkip's Tackle runs after Wurmple's move in both arms, so this point is reached
            ' after either a survived Tackle or a String Shot.
            Try
                prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Mudkip Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
        Else
            ' Before String Shot has landed, Mudkip hits first whichever move Wurmple rolls. A
            ' String Shot rolled here takes effect from the next turn.
            If intHit = 1 Then
                ' In the player-first Tackle arm, Mudkip hits first. Wurmple's Tackle is computed
                ' only if Wurmple survives.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6MudkipBaseAttack * 50) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Mudkip Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
                ' The formula matches the Wurmple-first branch and reads whatever attack value
                ' Growl has left, since Mudkip's Tackle changes no stat.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                ' In the String Shot arm of the player-first path, Mudkip's Tackle still goes
                ' first and String Shot is applied only after Mudkip's hit.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6MudkipBaseAttack * 50) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Mudkip Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Mudkip Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mudkip's special move follows the same turn shape as Tackle. It reads the special stats with
    ''' a 1.5 factor and sets no status, so the only shared state it changes is the two health bars
    ''' and intSSUsedWorm.
    ''' </summary>
    Private Sub btnWaterGun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWaterGun.Click
        'Generate an RNG for move accuracies.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        If intSSUsedWorm >= 1 Then
            If intHit = 1 Then
                ' Wurmple's Tackle is a physical hit, so it reads dbl6MudkipBaseDefense even on a
                ' Water Gun turn. Only Mudkip's own damage switches to the special stats.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
                ' Water Gun multiplies by 1.5 only. With equal special stats, 5.52 × 1.5 = 8.28,
                ' giving 7 damage at a roll of 85 and 8 at 100.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Mudkip Used Water Gun!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Mudkip Used Water Gun!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Mudkip Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' In this String Shot arm Wurmple moves first. Water Gun then uses the same
                ' formula and roll handling as in the Tackle arm.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Mudkip Used Water Gun!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Mudkip Used Water Gun!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Mudkip Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
            End If
        Else
            ' In the player-first path, Water Gun lands before Wurmple's move is decided, and a
            ' knockout skips Wurmple's turn.
            Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * intMultiplierYou / 100)
            Try
                prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Used Water Gun!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Used Water Gun!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Mudkip Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
            If intHit = 1 Then
                ' Wurmple's Tackle comes after Water Gun here and reads the same stats as in the
                ' Wurmple-first branch.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Mudkip Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    'Treecko Moves
    Private Sub btnPound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPound.Click
        'Generate an RNG for move accuracies.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' Treecko's handlers use the same three rolls as the other starters' damaging moves.
        ' intMultiplierYou scales Pound, and the other two decide and scale Wurmple's move.
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        If intSSUsedWorm >= 1 Then
            If intHit = 1 Then
                ' Wurmple's Tackle reads dbl6TreeckoBaseDefense. Treecko has no Growl, so
                ' Wurmple's attack stays at whatever value it held when the battle began.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Pound reads dbl6WurmpleBaseDefense, which Leer lowers. Example: with Treecko's
            ' attack twice Wurmple's defence, 3.52 × 2 = 7.04, plus 2 is 9.04. A roll of 100 gives
            ' 9, and a roll of 85 gives 7.68, which rounds to 8.
            Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
            Try
                prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Treecko Used Pound!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Used Pound!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Treecko Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
        Else
            ' In the player-first path, Pound lands before Wurmple's move is decided. A knockout
            ' here ends the turn with no Tackle or String Shot.
            Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl6WurmpleBaseDefense / 50) + 2) * intMultiplierYou / 100)
            Try
                prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Treecko Used Pound!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Used Pound!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Treecko Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
            If intHit = 1 Then
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                ' This String Shot comes after Pound, so Treecko still acted first this turn. From
                ' the next click Wurmple moves first.
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Treecko's status move rolls no damage of its own. It writes the next value from a fixed
    ''' defence table and lets Wurmple take its turn. Among Treecko's moves only Pound reads the
    ''' lowered defence, because Absorb uses the special defence.
    ''' </summary>
    Private Sub btnLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeer.Click
        ' Counted before the table lookup, so the first Leer maps to entry 1.
        intLeerUsed = intLeerUsed + 1
        'Generate an RNG for move accuracies.
        Dim intHit As Integer = RNG.Next(1, 3)
        ' Only Wurmple's two rolls are drawn. The count above is already raised, even if a Tackle
        ' below ends the battle before the table runs.
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        If intSSUsedWorm >= 1 Then
            If intHit = 1 Then
                ' Leer never touches Treecko's defence, so this Tackle deals the same damage it
                ' would on a Pound turn with the same roll.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Leer mirrors Growl's table for dbl6WurmpleBaseDefense: 5, 4, 3, then 2 from the
            ' fourth use on. Wurmple's Tackle never reads this value, so Leer's position relative
            ' to the foe's move changes no damage this turn.
            If intLeerUsed = 1 Then
                dbl6WurmpleBaseDefense = 5
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 2 Then
                dbl6WurmpleBaseDefense = 4
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 3 Then
                dbl6WurmpleBaseDefense = 3
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 4 Then
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 5 Then
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 6 Then
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Once the count passes 6, each further Leer writes 2 again and shows the floor
                ' message. intLeerUsed keeps rising with no upper limit.
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else

            ' In the player-first path the table is applied before Wurmple's move. Leer can't
            ' knock anything out, so Wurmple always gets its move in this branch.
            If intLeerUsed = 1 Then
                dbl6WurmpleBaseDefense = 5
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 2 Then
                dbl6WurmpleBaseDefense = 4
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 3 Then
                dbl6WurmpleBaseDefense = 3
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 4 Then
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 5 Then
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 6 Then
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl6WurmpleBaseDefense = 2
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' This intHit is the value rolled at the top of the handler. A 2 raises intSSUsedWorm,
            ' so Wurmple moves first from the next Leer or Pound.
            If intHit = 1 Then
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Treecko's special move deals small damage from the special stats and, when Wurmple survives,
    ''' heals Treecko by half of it. The heal lands before Wurmple's Tackle only in the player-first
    ''' Tackle arm. In the Wurmple-first branch, Wurmple moves before both damage and heal.
    ''' </summary>
    Private Sub btnAbsorb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbsorb.Click
        'Generate an RNG for move accuracies.
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' The three rolls are drawn in a different order than in Pound. Each one is still used
        ' only for its own purpose: Wurmple's move, Wurmple's scaling and Absorb's scaling.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' Treecko's and Mudkip's handlers have no burn tick, because only Ember can set the burn.
        If intSSUsedWorm >= 1 Then
            If intHit = 1 Then
                ' In the Wurmple-first branch, Treecko takes the Tackle before Absorb. Healing
                ' can't save Treecko from this hit, only from later ones.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Absorb uses 20 and a factor of 1.5 × 0.5. With equal special stats, 1.76 + 2 = 3.76,
            ' times 0.75 gives 2.82, so 2 damage at a roll of 85 and 3 at 100. That heals 1 or 1.5
            ' before rounding.
            Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * 0.5 * intMultiplierYou / 100)
            Try
                prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                ' Heals half the damage dealt, capped at Maximum, because a Value above Maximum
                ' would throw and the Catch would treat it as a knockout. The division is floating
                ' point, so CInt rounds halves to even. For example, 3 damage on 10 health gives
                ' 11.5, stored as 12, while on 11 health 12.5 is also stored as 12. Because the
                ' heal sits in the same Try as the damage, an Absorb that knocks Wurmple out heals
                ' nothing.
                prgStarter.Value = Math.Min(prgStarter.Maximum, CInt(prgStarter.Value + intDamageToWurmple / 2))
                MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! It's Not Very Effective...", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! It's Not Very Effective...", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Treecko Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmRival.Show()
                Exit Sub
            End Try
        Else
            If intHit = 1 Then
                ' In the player-first Tackle arm, Absorb's damage and heal both come before
                ' Wurmple's Tackle, so the healed health is what the Tackle is subtracted from.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * 0.5 * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    ' Example at full health: Treecko at 20 of 20 dealing 3 damage gives
                    ' CInt(21.5) = 22. Math.Min then clamps it to 20, so nothing is lost and the
                    ' setter does not throw.
                    prgStarter.Value = Math.Min(prgStarter.Maximum, CInt(prgStarter.Value + intDamageToWurmple / 2))
                    MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! It's Not Very Effective...", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! It's Not Very Effective...", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Treecko Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
                ' Because the heal came first, it can keep Treecko alive. Example: at 4 health, 3
                ' damage heals to CInt(5.5) = 6, and a 5-point Tackle then leaves 1 instead of
                ' fainting Treecko.
                Dim intDamageToYou As Integer = CInt((((4.4 * dbl6WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense / 50) + 2) * intMultiplierWorm / 100)
                Try
                    prgStarter.Value = prgStarter.Value - intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Treecko Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmStarter.Hide()
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    Exit Sub
                End Try
            Else
                ' In the String Shot arm of the player-first path, Absorb still resolves first.
                ' String Shot is applied only if Wurmple survives it.
                Dim intDamageToWurmple As Integer = CInt((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl6WurmpleBaseSpecialDefense / 50) + 2) * 1.5 * 0.5 * intMultiplierYou / 100)
                Try
                    prgWurmple.Value = prgWurmple.Value - intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    prgStarter.Value = Math.Min(prgStarter.Maximum, CInt(prgStarter.Value + intDamageToWurmple / 2))
                    MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! It's Not Very Effective...", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! It's Not Very Effective...", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("Treecko Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmRival.Show()
                    Exit Sub
                End Try
                ' This String Shot comes after Treecko's heal. It makes Wurmple move first from
                ' the next click, so later Absorbs heal only after Wurmple's move.
                intSSUsedWorm = intSSUsedWorm + 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub


End Class
