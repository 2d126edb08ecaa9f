''' <summary>
''' Battle form against a wild Wurmple. intStarter picks the player's side: 1 is Treecko, 2 is
''' Mudkip, and any other value is Torchic. Hit points are not kept in variables; they are the Value
''' of prgStarter and prgWurmple. prgWurmple keeps the designer's Maximum of 18 for every starter.
''' Each move button plays a whole turn: the player's move, Wurmple's reply, the messages, and
''' possibly leaving the form. The counters and Wurmple stat fields used here are not declared in
''' this form.
''' </summary>
Public Class frmWurmple
    ''' <summary>
    ''' Sets up the battle for the chosen starter. Only the stat-move counter for that starter is
    ''' reset here. intSSUsedWorm and the Wurmple stat fields keep whatever values they already had.
    ''' </summary>
    Private Sub frmWurmple_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs when this form instance is first shown, and hiding and showing the same
        ' instance later does not raise Load again. So the HP, buttons and counter reset set here
        ' belong to the first showing only. Each move handler is wired to one button, so the
        ' buttons this method shows are what tie a starter to its moves and to the stat fields
        ' those moves read.
        If intStarter = 1 Then
            ' picYou gets the starter's back sprite from the project resources. Nothing in the
            ' move handlers changes the image afterwards, so it stays for the whole battle.
            picYou.Image = My.Resources.Treecko_back
            ' Maximum must be raised before Value is set. The designer leaves Maximum at 18, and
            ' ProgressBar throws if Value is set above Maximum, so assigning 20 first would fail.
            prgStarter.Maximum = 20
            ' 20 is both Treecko's starting HP and its full HP. Absorb's heal is the only heal in
            ' this form, and it caps at this Maximum, so no heal can push Treecko above 20.
            prgStarter.Value = 20
            ' The designer puts Ember, Water Gun and Absorb at the same point, Scratch, Tackle and
            ' Pound at a second point, and Growl and Leer at a third. Each branch must show
            ' exactly one button per point, or the visible buttons would overlap.
            btnGrowl.Hide()
            ' Hide sets Visible to False, and a hidden button takes no clicks. Hiding is what
            ' keeps a Treecko battle out of Growl, Scratch, Ember, Tackle and Water Gun. Those
            ' handlers read the other starters' stat fields and show the other starters' names.
            btnLeer.Show()
            btnPound.Show()
            btnTackle.Hide()
            btnScratch.Hide()
            btnAbsorb.Show()
            btnEmber.Hide()
            btnWaterGun.Hide()
            ' Leer's stage table is indexed by this count, so it must start at 0. The first Leer
            ' then reads 1.
            intLeerUsed = 0
            ' Load runs before the form is first drawn. This modal message therefore appears
            ' before the battle screen, and the form itself appears only after the player
            ' dismisses it. The same holds for the Mudkip and Torchic branches.
            MessageBox.Show("Wild Wurmple Appeared! Go Treecko!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intStarter = 2 Then
            ' As with Treecko, the sprite is assigned once here and never replaced by any move
            ' handler.
            picYou.Image = My.Resources.Mudkip_back
            ' Mudkip's 22 HP is the highest of the three starters. The same Maximum-first order
            ' applies here: with the designer's Maximum of 18, setting Value to 22 first would
            ' throw.
            prgStarter.Maximum = 22
            prgStarter.Value = 22
            ' Mudkip gets Growl, Tackle and Water Gun. Growl is the only button shared with
            ' Torchic, which is why btnGrowl_Click is the only move handler that tests intStarter.
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Hide()
            btnTackle.Show()
            btnAbsorb.Hide()
            btnEmber.Hide()
            btnWaterGun.Show()
            ' Growl's stage table is indexed by this count. Mudkip and Torchic share the counter,
            ' and only the one in play is reset.
            intGrowlUsedYou = 0
            MessageBox.Show("Wild Wurmple Appeared! Go Mudkip!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' This branch also catches any intStarter value other than 1 or 2.
            picYou.Image = My.Resources.Torchic_back
            ' Torchic starts with 21 HP. None of Torchic's moves heals, so in a Torchic battle
            ' this bar can only fall from here.
            prgStarter.Maximum = 21
            prgStarter.Value = 21
            ' Torchic shows Growl, Scratch and Ember. Ember holds the only code in this form that
            ' turns lblBurn red, so a burn can begin only in a Torchic battle. Growl's burn tick
            ' still checks the label when Mudkip uses it.
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Show()
            btnTackle.Hide()
            btnAbsorb.Hide()
            btnEmber.Show()
            btnWaterGun.Hide()
            ' With the count at 0, the first Growl of the battle raises it to 1 at the top of
            ' btnGrowl_Click and so lands on the first stage of the attack table.
            intGrowlUsedYou = 0
            MessageBox.Show("Wild Wurmple Appeared! Go Torchic!", "Boss Pokemon Battle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Torchic's Scratch turn. intSSUsedWorm sets the order. At 0 Torchic acts first. From 1 to 3
    ''' Wurmple acts first and String Shot says "Sharply Fell". At 4 or more Wurmple acts first and
    ''' String Shot says "Cannot Fall Any Lower". Nothing caps the counter, so values above 4 behave
    ''' like 4.
    ''' </summary>
    Private Sub btnScratch_Click(sender As Object, e As EventArgs) Handles btnScratch.Click
        ' The upper bound of Next is exclusive, so each roll is 85 to 100. Used as intMultiplier /
        ' 100, it scales damage by 0.85 to 1.00.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' 1 means Wurmple uses Tackle and 2 means String Shot, each with even odds. The roll is
        ' made once, before branching, so it decides Wurmple's action whichever side moves first.
        Dim intHit As Integer = RNG.Next(1, 3)
        ' Wurmple's damage roll is drawn at the top even when String Shot is chosen. Each Scratch
        ' turn therefore takes three values from RNG whatever happens, and all three rolls are
        ' fixed before either side acts.
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' VB's And evaluates both sides, which is harmless here because both are plain
        ' comparisons.
        If intSSUsedWorm >= 1 And intSSUsedWorm < 4 Then
            ' In this slowed band Wurmple's action resolves first, and Torchic's Scratch follows
            ' only if Torchic survives it. Each arm of this If has its own copy of the same
            ' Scratch code, so a change to Scratch damage must be made in both arms and in the two
            ' branches further down.
            If intHit = 1 Then
                ' Wurmple's Tackle. The Double expression is assigned to an Integer, so it rounds
                ' to nearest, with halves going to the even number. Example: attack equal to
                ' defense and a roll of 100 gives 3.2 + 2 = 5.2, stored as 5. A roll of 85 gives
                ' 4.42, stored as 4. The "+ 2" keeps the raw value at 1.7 or more even as attack
                ' nears zero, so a landed Tackle always removes at least 2 HP.
                Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                ' The Try is both the hit and the faint test. Each outcome either falls through to
                ' the next step of the turn or ends the whole handler inside the Catch.
                Try
                    ' This subtraction doubles as the faint test. Setting Value below Minimum (0)
                    ' throws ArgumentOutOfRangeException and sends control to the Catch. A result
                    ' of exactly 0 is legal for the bar, so the next line throws for it.
                    prgStarter.Value -= intDamageToYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    ' This line sits after the zero check, so it runs only when Torchic survives.
                    ' The Catch shows the same text first, so the player sees the move message
                    ' exactly once on either path.
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    ' Reached when the damage takes the bar to 0 or below. The bar is pinned to 0
                    ' and the losing path runs.
                    MessageBox.Show("Wurmple Used Tackle!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' When the subtraction itself threw, the rejected setter leaves the old value
                    ' in place. This line is what empties the bar, and the bar stays empty on
                    ' screen while the faint message is up.
                    prgStarter.Value = 0
                    ' MessageBox.Show is modal and blocks until the player dismisses it. The faint
                    ' text therefore always follows the move text, and the form changes below wait
                    ' until both are closed.
                    MessageBox.Show("Torchic Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Hiding the form does not end the handler, so Exit Sub below ends the turn
                    ' here.
                    Me.Hide()
                    ' Every earlier battle form and the starter picker are hidden before the
                    ' game-over screen is shown. Hiding a form that is already hidden has no
                    ' effect.
                    frmStarter.Hide()
                    ' No bar, counter or stat field is reset on the way to the game-over screen.
                    ' All of them keep their last values in the hidden form.
                    frmGameOver.Show()
                    frmZigzagoon.Hide()
                    ' Exit Sub skips the rest of the turn, including Torchic's Scratch and the
                    ' burn tick at the end, so a fainted Torchic cannot still damage Wurmple.
                    Exit Sub
                End Try
                ' Scratch, with power 40 in the formula. Example: attack equal to defense gives
                ' 4.4 × 40 / 50 = 3.52, plus 2 = 5.52. Scaled by the roll, that is 4.69 to 5.52,
                ' stored as 5 or 6, against Wurmple's 18 HP.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseAttack * 40) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                Try
                    ' Example: Wurmple at 11 HP takes a Scratch of 5 and drops to 6. The value is
                    ' neither negative nor 0, so the message shows and the turn goes on to the
                    ' burn check. Only Leer writes dbl3WurmpleBaseDefense, and Leer's button is
                    ' hidden for Torchic, so in a Torchic battle that field keeps the value it had
                    ' on entry.
                    prgWurmple.Value -= intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Torchic Used Scratch!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgWurmple.Value = 0
                    MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The level-up is only a message. No stat or label is changed in this form.
                    MessageBox.Show("Torchic Leveled Up To Level 7!", "Level Up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    ' The next battle is shown while this form stays alive, hidden. Its bars and
                    ' counters are not reset here.
                    frmRival.Show()
                    ' Exit Sub also skips the burn tick. A burned Wurmple that faints to Scratch
                    ' takes no extra 2 HP, and the win messages appear only once.
                    Exit Sub
                End Try
            Else
                ' String Shot deals no damage. Its only effect is this counter, which every
                ' handler reads to choose the turn order.
                intSSUsedWorm += 1
                ' The branch was chosen before this raise. At a count of 3, this String Shot makes
                ' the count 4 but still says Sharply Fell. The Cannot Fall Any Lower text appears
                ' only from the next String Shot, when the count is already 4.
                MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Wurmple's String Shot turn still lets Torchic attack, after the speed message.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseAttack * 40) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                Try
                    ' Example: Wurmple at 5 HP and a Scratch of 6 would give -1. The setter
                    ' throws, the bar keeps 5 until the Catch pins it to 0, and the win path runs.
                    prgWurmple.Value -= intDamageToWurmple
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
            ' Counter at 0: Torchic moves before Wurmple. If Torchic's hit makes Wurmple faint,
            ' the turn ends there.
            If intSSUsedWorm = 0 Then
                ' intHit is not looked at until after this Scratch. Torchic's hit therefore lands
                ' first whether Wurmple then uses Tackle or String Shot.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseAttack * 40) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
                ' Reached only when the Scratch above left Wurmple standing. The Tackle reads
                ' dbl3WurmpleBaseAttack as it is now, so any Growl stage or burn halving from
                ' earlier turns is already included.
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        ' Example: Torchic at 5 HP and a Tackle of 5 gives exactly 0. The setter
                        ' accepts 0, the next line throws, and the game-over path below runs.
                        prgStarter.Value -= intDamageToYou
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
                    ' At a count of 0, a String Shot raises it to 1, so Wurmple moves first from
                    ' the next turn on. Torchic's Scratch for this turn has already landed.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' Counter at 4 or more: Wurmple moves first, the same as for 1 to 3. Only the
                ' String Shot wording differs.
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        ' The Tackle path here is the same as in the 1-to-3 band. A Tackle never
                        ' changes the count, so Torchic stays in the slowed order.
                        prgStarter.Value -= intDamageToYou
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
                    ' The counter keeps rising past 4. Every test treats 4 and above alike, so the
                    ' extra counts change nothing.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' In this band Scratch follows either of Wurmple's actions. Only a Tackle that
                ' makes Torchic faint keeps it from running.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseAttack * 40) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
        End If
        ' End-of-turn burn. A red ForeColor on lblBurn is the only burn flag. The designer draws
        ' the label white on a white form, so it stays invisible until Ember turns it red. The
        ' burn takes a flat 2 HP every Scratch, Growl or Ember turn once set, and nothing here
        ' clears it.
        If lblBurn.ForeColor = Color.Red Then
            Try
                ' Follows the same faint rule as the attacks. A result of 0 or below sends
                ' control to the Catch.
                prgWurmple.Value -= 2
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                ' Example: Wurmple at 5 HP drops to 3 and this message shows. At 2 HP it drops to
                ' 0, the explicit throw fires, and the win path below runs instead.
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Wurmple Was Hurt By It's Burn!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgWurmple.Value = 0
                MessageBox.Show("Wurmple Fainted!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                MessageBox.Show("Torchic Grew to Level 7", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                ' A faint from the burn leads to the same next form as a faint from Scratch, and
                ' this form is left hidden in the same way.
                frmRival.Show()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Growl turn, shared by Mudkip and Torchic. intStarter = 2 selects Mudkip's defense field and
    ''' names. Any other value uses Torchic's. The count is raised before branching, so the first
    ''' Growl reads 1.
    ''' </summary>
    Private Sub btnGrowl_Click(sender As Object, e As EventArgs) Handles btnGrowl.Click
        ' Nothing caps this count, so every Growl after the sixth falls into the final Else of the
        ' stage table.
        intGrowlUsedYou += 1
        ' Growl deals no damage, so only Wurmple's damage roll is drawn.
        Dim intHit As Integer = RNG.Next(1, 3)
        ' A Growl turn makes two draws, against three for a damaging move, because only Wurmple
        ' can deal damage on this turn.
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' Counter 1 to 3: Wurmple acts first, so its Tackle this turn still uses the attack value
        ' from before the drop.
        If intSSUsedWorm >= 1 And intSSUsedWorm < 4 Then
            ' intStarter is tested again inside each Wurmple branch because Mudkip and Torchic
            ' take Tackle through different defense fields and show different names. Any value
            ' other than 2 takes the Torchic side, which matches Load's fallback.
            If intStarter = 2 Then
                If intHit = 1 Then
                    ' Mudkip is hit through dbl6MudkipBaseDefense. The Torchic branch below uses
                    ' dbl6TorchicBaseDefense with the same formula.
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    ' String Shot only raises the counter. The Growl stage below still lands in
                    ' the same turn.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
            ' Stage table for Wurmple's attack by Growl count: 4.62, 3.5, 2.8, 2.31, 2.03, then
            ' 1.75 from the sixth use on. The values are assigned outright rather than multiplied,
            ' so each Growl replaces whatever dbl3WurmpleBaseAttack held before, including a value
            ' set by Ember's burn step.
            If intGrowlUsedYou = 1 Then
                ' Example: with the defender's defense at 5 and a roll of 100, stages 1 to 6 make
                ' Wurmple's Tackle come to 4.96, 4.24, 3.79, 3.48, 3.30 and 3.12. These are stored
                ' as 5, 4, 4, 3, 3 and 3. Because the stage is assigned, a stage-2 attack of 3.5
                ' that a burn halved to 1.75 is raised back to 2.8 by the third Growl.
                If intStarter = 2 Then
                    dbl3WurmpleBaseAttack = 4.62
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseAttack = 4.62
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 2 Then
                ' The intStarter split changes only the message. At every stage, both arms assign
                ' the same value.
                If intStarter = 2 Then
                    dbl3WurmpleBaseAttack = 3.5
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseAttack = 3.5
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 3 Then
                If intStarter = 2 Then
                    dbl3WurmpleBaseAttack = 2.8
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseAttack = 2.8
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 4 Then
                If intStarter = 2 Then
                    dbl3WurmpleBaseAttack = 2.31
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseAttack = 2.31
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 5 Then
                If intStarter = 2 Then
                    dbl3WurmpleBaseAttack = 2.03
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseAttack = 2.03
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf intGrowlUsedYou = 6 Then
                If intStarter = 2 Then
                    dbl3WurmpleBaseAttack = 1.75
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseAttack = 1.75
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' From the seventh Growl on, the value stays at the floor and only the message
                ' changes.
                If intStarter = 2 Then
                    dbl3WurmpleBaseAttack = 1.75
                    MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseAttack = 1.75
                    MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            ' Counter at 0: Growl takes effect before Wurmple moves. A Tackle in this same turn
            ' already uses the lowered attack.
            If intSSUsedWorm = 0 Then
                ' Here the table runs before Wurmple's action, so the same Growl count gives a
                ' smaller Tackle than in the slowed bands. Example: on the first Growl with an
                ' attack of 7, a defense of 5 and a roll of 100, Wurmple hits for 3.2 × 1.4 + 2 =
                ' 6.48, stored as 6, when it goes first. Here it hits for 4.96, stored as 5.
                If intGrowlUsedYou = 1 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 4.62
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 4.62
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 2 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 3.5
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 3.5
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 3 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 2.8
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 2.8
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 4 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 2.31
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 2.31
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 5 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 2.03
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 2.03
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 6 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                ' Wurmple's reply after the drop. Example: at stage 1 (4.62), with 4.62 over a
                ' defense of 5 and a roll of 100, the result is 3.2 × 4.62 / 5 + 2 = 4.96, stored
                ' as 5.
                If intStarter = 2 Then
                    If intHit = 1 Then
                        ' The Mudkip and Torchic arms of this reply differ only in the defense
                        ' field they divide by and the names they show. Both read the stage just
                        ' assigned above.
                        Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                        Try
                            prgStarter.Value -= intDamageToYou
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
                        ' At a count of 0 this raises it to 1, so from the next Growl on Wurmple
                        ' acts before the drop.
                        intSSUsedWorm += 1
                        MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    If intHit = 1 Then
                        Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                        Try
                            prgStarter.Value -= intDamageToYou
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
                        intSSUsedWorm += 1
                        MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Else
                ' Counter at 4 or more: Wurmple acts before the drop, as in the 1 to 3 branch.
                If intStarter = 2 Then
                    If intHit = 1 Then
                        Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                        Try
                            prgStarter.Value -= intDamageToYou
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
                        intSSUsedWorm += 1
                        MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    If intHit = 1 Then
                        Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                        Try
                            prgStarter.Value -= intDamageToYou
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
                        intSSUsedWorm += 1
                        MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                ' Same stage table as above, applied after Wurmple's action.
                If intGrowlUsedYou = 1 Then
                    ' Example: on the second Growl at a count of 4, after a first Growl set 4.62,
                    ' the Tackle above still read 4.62. Only the next turn's Tackle reads 3.5.
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 4.62
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 4.62
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 2 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 3.5
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 3.5
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 3 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 2.8
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 2.8
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 4 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 2.31
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 2.31
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 5 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 2.03
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 2.03
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                ElseIf intGrowlUsedYou = 6 Then
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    If intStarter = 2 Then
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Mudkip Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        dbl3WurmpleBaseAttack = 1.75
                        MessageBox.Show("Torchic Used Growl! Foe Wurmple's Attack Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End If
        End If
        ' Same burn tick as after Scratch. Mudkip's own attack handlers have no burn step, but
        ' Growl does.
        If lblBurn.ForeColor = Color.Red Then
            Try
                ' Runs on every Growl turn that did not end in a faint, whichever side moved
                ' first. The burn tick is the only way a Growl turn lowers Wurmple's HP.
                prgWurmple.Value -= 2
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
    ''' Torchic's Ember turn, the only place where the burn flag is set. Turn order follows
    ''' intSSUsedWorm as in Scratch. intBurnRate is read but never assigned in this form.
    ''' </summary>
    Private Sub btnEmber_Click(sender As Object, e As EventArgs) Handles btnEmber.Click
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        If intSSUsedWorm >= 1 And intSSUsedWorm < 4 Then
            ' The Tackle here reads the attack from before any burn halving this turn, because the
            ' burn step comes after Ember below.
            If intHit = 1 Then
                Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                Try
                    prgStarter.Value -= intDamageToYou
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
                ' Ember uses special stats and power 40, then multiplies by 1.5 and by 2. The
                ' factor 2 is paired with the "Super Effective" message. Example: special attack
                ' equal to special defense gives 5.52 × 3 = 16.56. A roll of 100 gives 16.56,
                ' stored as 17. A roll of 85 gives 14.08, stored as 14, against Wurmple's 18 HP.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 2 * intMultiplierYou) / 100)
                tmrEmberAnimate.Enabled = True
                tmrEmberAnimate.Enabled = False
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
                ' Setting the flag and halving the attack go together. The halving acts on the
                ' current value, so it stacks with any Growl stage already applied. Only the Ember
                ' that burns halves it, and a later Growl replaces the result with a table value.
                If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                    lblBurn.ForeColor = Color.Red
                    ' /= on a Double keeps the fraction. A stage-1 attack of 4.62 halves to 2.31,
                    ' the same number as the fourth Growl stage.
                    dbl3WurmpleBaseAttack /= 2
                End If
            Else
                ' String Shot goes first here, and Ember still follows in the same turn.
                intSSUsedWorm += 1
                MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Ember follows the String Shot in the same turn. In this band only a Tackle that
                ' makes Torchic faint stops it.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 2 * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
                ' The burn can also be set on a String Shot turn, once Ember has landed and
                ' Wurmple is still standing.
                If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                    lblBurn.ForeColor = Color.Red
                    dbl3WurmpleBaseAttack /= 2
                End If
            End If
        Else
            ' Counter at 0: Ember and the burn step come before Wurmple's reply. If the burn
            ' lands, that Tackle already uses the halved attack.
            If intSSUsedWorm = 0 Then
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 2 * intMultiplierYou) / 100)
                Try
                    ' Example: Wurmple at 12 HP and an Ember of 14 would give -2. The setter
                    ' throws and the Catch pins the bar to 0. Because Exit Sub follows, neither
                    ' the burn step, nor Wurmple's reply, nor the burn tick runs.
                    prgWurmple.Value -= intDamageToWurmple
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
                ' At a count of 0, when the burn lands, this halving comes before the Tackle
                ' below. Example: an attack of 7 halved to 3.5, against a defense of 5 at a roll
                ' of 100, gives 3.2 × 0.7 + 2 = 4.24, stored as 4. The unhalved attack would give
                ' 6.48, stored as 6.
                If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                    lblBurn.ForeColor = Color.Red
                    dbl3WurmpleBaseAttack /= 2
                End If
                ' Wurmple's reply comes after Torchic's move and the burn step, and before the
                ' end-of-turn burn damage.
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    ' Raising the count from 0 to 1 affects only later turns. The Ember and any
                    ' burn set above stay in effect.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' Scratch uses a bare Else at this point, but Ember makes the test explicit. For
                ' any count of 0 or more, both pick the same turns, because 0 and the 1-to-3 band
                ' were already taken above.
                If intSSUsedWorm >= 4 Then
                    If intHit = 1 Then
                        Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TorchicBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                        Try
                            prgStarter.Value -= intDamageToYou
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
                        ' After a Tackle that Torchic survives, Ember and then the burn step
                        ' follow, in the same order as in the 1-to-3 band.
                        Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 2 * intMultiplierYou) / 100)
                        Try
                            prgWurmple.Value -= intDamageToWurmple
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
                        If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                            lblBurn.ForeColor = Color.Red
                            dbl3WurmpleBaseAttack /= 2
                        End If
                    Else
                        intSSUsedWorm += 1
                        MessageBox.Show("Wurmple Used String Shot! Torchic's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 2 * intMultiplierYou) / 100)
                        Try
                            prgWurmple.Value -= intDamageToWurmple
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
                        If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
                            lblBurn.ForeColor = Color.Red
                            dbl3WurmpleBaseAttack /= 2
                        End If
                    End If
                End If
            End If
        End If
        ' This tick comes after the burn step, so the Ember that sets the burn also costs Wurmple
        ' 2 HP in the same turn. Example: Wurmple at 16 HP takes an Ember of 14 and drops to 2.
        ' The burn then takes it to 0, and the win path below runs.
        If lblBurn.ForeColor = Color.Red Then
            Try
                prgWurmple.Value -= 2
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
    ''' Mudkip's Tackle turn. There is no burn step here because the burn flag is only set by Ember.
    ''' Turn order follows intSSUsedWorm: at 0 Mudkip acts first, and otherwise Wurmple does.
    ''' </summary>
    Private Sub btnTackle_Click(sender As Object, e As EventArgs) Handles btnTackle.Click
        ' The rolls are drawn up front in the same order as in Scratch: the player's roll, then
        ' the choice between Tackle and String Shot, then Wurmple's roll.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' Counts of 1 to 3 put Wurmple first, the same threshold as Torchic's moves use. Treecko's
        ' moves use 2 instead.
        If intSSUsedWorm >= 1 And intSSUsedWorm < 4 Then
            If intHit = 1 Then
                ' Mudkip's turns use dbl6MudkipBaseDefense for Wurmple's Tackle.
                Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                Try
                    prgStarter.Value -= intDamageToYou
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
                intSSUsedWorm += 1
                MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Mudkip's Tackle has power 50. Example: attack equal to defense gives 4.4 × 50 / 50 =
            ' 4.4, plus 2 = 6.4. Scaled by the roll, that is 5.44 to 6.4, stored as 5 or 6.
            Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseAttack * 50) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
            Try
                ' Example: Wurmple at 6 HP and a Tackle of 6 gives exactly 0. The setter accepts
                ' it, the next line throws, and the win path runs.
                prgWurmple.Value -= intDamageToWurmple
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
            ' Counter at 0: Mudkip attacks first in both the Tackle and String Shot outcomes.
            If intSSUsedWorm = 0 Then
                ' Unlike Scratch, this band tests intHit first and repeats Mudkip's Tackle in both
                ' arms. Mudkip still attacks first and Wurmple's action comes second either way.
                If intHit = 1 Then
                    Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseAttack * 50) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                    Try
                        prgWurmple.Value -= intDamageToWurmple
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
                    ' In a Mudkip battle, Growl is the only move in this form that writes
                    ' dbl3WurmpleBaseAttack. This Tackle therefore reads the latest Growl stage,
                    ' or the value the field had on entry if no Growl has been used.
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    ' Mudkip's hit lands before String Shot raises the counter, so the order
                    ' change starts next turn.
                    Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseAttack * 50) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                    Try
                        prgWurmple.Value -= intDamageToWurmple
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
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' Counter at 4 or more: Wurmple acts first, then Mudkip's Tackle always follows.
                If intHit = 1 Then
                    ' Counts of 4 or more reach here. The Tackle is the same as in the 1-to-3
                    ' band, and only the String Shot text differs.
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseAttack * 50) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mudkip's Water Gun turn. It uses special stats and power 40, with no burn step. Turn order
    ''' follows intSSUsedWorm as in Tackle.
    ''' </summary>
    Private Sub btnWaterGun_Click(sender As Object, e As EventArgs) Handles btnWaterGun.Click
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' Water Gun reads Mudkip's special attack and Wurmple's special defense, so Growl's attack
        ' stages never change its damage. Growl only softens Wurmple's replies.
        If intSSUsedWorm >= 1 And intSSUsedWorm < 4 Then
            If intHit = 1 Then
                Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                Try
                    prgStarter.Value -= intDamageToYou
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
                ' Water Gun multiplies by 1.5. Example: special attack equal to special defense
                ' gives 5.52 × 1.5 = 8.28. A roll of 100 gives 8.28, stored as 8. A roll of 85
                ' gives 7.04, stored as 7.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * intMultiplierYou) / 100)
                Try
                    ' Example: Wurmple at 8 HP and a Water Gun of 8 reaches exactly 0 and faints.
                    ' A Water Gun of 7 leaves it at 1, and the turn ends after this message.
                    prgWurmple.Value -= intDamageToWurmple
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
                intSSUsedWorm += 1
                MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
            ' Counter at 0: Water Gun lands before Wurmple's reply.
            If intSSUsedWorm = 0 Then
                ' At a count of 0, Water Gun lands before intHit is looked at, as in Scratch. The
                ' choice between Tackle and String Shot only matters once Wurmple has survived.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
                ' Wurmple's reply uses the same formula as in Tackle, against Mudkip's defense.
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' The 4-or-more test is explicit here, as in Ember, whereas Tackle uses a bare
                ' Else at this point.
                If intSSUsedWorm >= 4 Then
                    If intHit = 1 Then
                        Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6MudkipBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                        Try
                            prgStarter.Value -= intDamageToYou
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
                        Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * intMultiplierYou) / 100)
                        Try
                            prgWurmple.Value -= intDamageToWurmple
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
                        intSSUsedWorm += 1
                        MessageBox.Show("Wurmple Used String Shot! Mudkip's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' Example: a special attack twice the special defense gives 4.4 × 2 × 40 /
                        ' 50 = 7.04, plus 2 = 9.04, times 1.5 = 13.56. That is stored as 14 at a
                        ' roll of 100. At 85 it is 11.53, stored as 12.
                        Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * intMultiplierYou) / 100)
                        Try
                            prgWurmple.Value -= intDamageToWurmple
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
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Treecko's Pound turn. The order threshold here is 2, not 1. At a counter of 0 or 1 Treecko
    ''' moves first. At 2 or 3 Wurmple moves first. There is no burn step.
    ''' </summary>
    Private Sub btnPound_Click(sender As Object, e As EventArgs) Handles btnPound.Click
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' Example: a first String Shot raises the count from 0 to 1, and Treecko still moves
        ' first. The second String Shot, which raises it to 2, is what puts Wurmple first.
        If intSSUsedWorm >= 2 And intSSUsedWorm < 4 Then
            If intHit = 1 Then
                ' Treecko's turns use dbl6TreeckoBaseDefense for Wurmple's Tackle.
                Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                Try
                    prgStarter.Value -= intDamageToYou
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
                intSSUsedWorm += 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Pound has power 40 and reads dbl3WurmpleBaseDefense, which Leer lowers. With attack
            ' equal to defense, this is 4.69 to 5.52 before rounding, the same as Scratch. Halving
            ' the defense doubles the 3.52 term, giving 7.04 + 2 = 9.04 at a roll of 100.
            Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
            Try
                ' Example: a Treecko attack of 4 against the Leer floor of 1.75 gives 4.4 × 4 × 40
                ' / 1.75 / 50 = 8.05, plus 2 = 10.05. That is stored as 10 at a roll of 100. At 85
                ' it is 8.54, stored as 9.
                prgWurmple.Value -= intDamageToWurmple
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
            ' Counter 0 or 1: Pound lands before Wurmple's action.
            If intSSUsedWorm <= 1 Then
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
                ' Reached only when Pound left Wurmple standing. At a count of 1, a String Shot
                ' here raises it to 2, so Treecko is slowed from the next turn.
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                If intHit = 1 Then
                    If intHit = 1 Then
                        Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                        Try
                            prgStarter.Value -= intDamageToYou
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
                    End If
                Else
                    ' This Else pairs with the outer intHit test, so every String Shot at a count
                    ' of 4 or more comes here.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' After the speed branch above, Pound always lands.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl3WurmpleBaseDefense) / 50) + 2) * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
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
            End If
        End If
    End Sub

    ''' <summary>
    ''' Treecko's Leer turn. The count is raised before branching, so the first Leer reads 1. As in
    ''' Pound, Treecko moves first at a counter of 0 or 1, and Wurmple acts before the defense drop
    ''' from 2 on.
    ''' </summary>
    Private Sub btnLeer_Click(sender As Object, e As EventArgs) Handles btnLeer.Click
        ' Nothing caps this count, so every Leer after the sixth goes to the final Else of the
        ' stage table.
        intLeerUsed += 1
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        ' Leer deals no damage, so no player roll is drawn.
        If intSSUsedWorm >= 2 And intSSUsedWorm < 4 Then
            If intHit = 1 Then
                ' Wurmple's Tackle reads its attack and Treecko's defense, not the field Leer
                ' lowers, so going first does not change its damage. It only means that a Tackle
                ' which makes Treecko faint ends the turn before this Leer's drop is applied.
                Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                Try
                    prgStarter.Value -= intDamageToYou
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
                ' In this band a String Shot moves the count from 2 to 3 or from 3 to 4, and the
                ' text says Sharply Fell either way.
                intSSUsedWorm += 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Stage table for Wurmple's defense by Leer count: 4.62, 3.5, 2.8, 2.31, 2.03, then
            ' 1.75 from the sixth use on. These are the same values Growl uses for attack. They
            ' are assigned, not multiplied, so the result depends only on the count.
            If intLeerUsed = 1 Then
                ' Example: if the defense was 7 and Treecko's attack is 7, Pound at a roll of 100
                ' goes from 3.52 + 2 = 5.52, stored as 6. After this first stage it is 4.4 × 7 ×
                ' 40 / 4.62 / 50 = 5.33, plus 2 = 7.33, stored as 7.
                dbl3WurmpleBaseDefense = 4.62
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 2 Then
                dbl3WurmpleBaseDefense = 3.5
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 3 Then
                dbl3WurmpleBaseDefense = 2.8
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 4 Then
                dbl3WurmpleBaseDefense = 2.31
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 5 Then
                dbl3WurmpleBaseDefense = 2.03
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 6 Then
                dbl3WurmpleBaseDefense = 1.75
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' From the seventh Leer on, the value stays at the floor and only the message
                ' changes.
                dbl3WurmpleBaseDefense = 1.75
                MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' At counts of 0 or 1 the drop lands before Wurmple acts. It is applied even on a turn
            ' when Wurmple's Tackle then makes Treecko faint.
            If intSSUsedWorm <= 1 Then
                If intLeerUsed = 1 Then
                    dbl3WurmpleBaseDefense = 4.62
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 2 Then
                    dbl3WurmpleBaseDefense = 3.5
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 3 Then
                    dbl3WurmpleBaseDefense = 2.8
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 4 Then
                    dbl3WurmpleBaseDefense = 2.31
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 5 Then
                    dbl3WurmpleBaseDefense = 2.03
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 6 Then
                    dbl3WurmpleBaseDefense = 1.75
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseDefense = 1.75
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    ' From a count of 1, this raises it to 2, so the next Leer, Pound or Absorb
                    ' puts Wurmple first.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    ' Counts of 4 or more only keep rising, and Treecko stays in the slowed order.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' Reached only if Treecko survived Wurmple's action. At 4 or more the drop always
                ' comes after Wurmple's move.
                If intLeerUsed = 1 Then
                    dbl3WurmpleBaseDefense = 4.62
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 2 Then
                    dbl3WurmpleBaseDefense = 3.5
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 3 Then
                    dbl3WurmpleBaseDefense = 2.8
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 4 Then
                    dbl3WurmpleBaseDefense = 2.31
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 5 Then
                    dbl3WurmpleBaseDefense = 2.03
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 6 Then
                    dbl3WurmpleBaseDefense = 1.75
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl3WurmpleBaseDefense = 1.75
                    MessageBox.Show("Treecko Used Leer! Foe Wurmple's Defense Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Treecko's Absorb turn. It uses special stats and power 20. Treecko heals by half of the
    ''' damage dealt. The turn-order threshold is 2, as in Pound.
    ''' </summary>
    Private Sub btnAbsorb_Click(sender As Object, e As EventArgs) Handles btnAbsorb.Click
        ' Absorb draws Treecko's roll last, after Wurmple's two draws. The rolls keep their usual
        ' ranges, and only the draw order differs from the other handlers.
        Dim intHit As Integer = RNG.Next(1, 3)
        Dim intMultiplierWorm As Integer = RNG.Next(85, 101)
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        If intSSUsedWorm >= 2 And intSSUsedWorm < 4 Then
            If intHit = 1 Then
                Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                Try
                    prgStarter.Value -= intDamageToYou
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
                intSSUsedWorm += 1
                MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Absorb multiplies by 1.5 and by 0.5. The 0.5 is paired with the "Not Very Effective"
            ' message. Example: special attack equal to special defense gives 4.4 × 20 / 50 =
            ' 1.76, plus 2 = 3.76, times 0.75 = 2.82. A roll of 100 gives 2.82, stored as 3. A
            ' roll of 85 gives 2.40, stored as 2.
            Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 0.5 * intMultiplierYou) / 100)
            Try
                ' Absorb reads Wurmple's special defense, which Leer does not lower, so Leer
                ' stages leave its damage unchanged.
                prgWurmple.Value -= intDamageToWurmple
                ' An exact 0 throws here, before the heal, so the Absorb that makes Wurmple faint
                ' restores no HP.
                If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                ' The heal has its own Try, so going over Maximum is handled here. The outer Catch
                ' then still means only that Wurmple went below 0. If that outer subtraction
                ' throws, the heal is skipped.
                Try
                    ' intDamageToWurmple / 2 is a Double, so the sum is rounded when stored, with
                    ' halves going to even. Example: a damage of 3 at 10 HP gives 11.5, stored as
                    ' 12. At 11 HP it gives 12.5, stored as 12.
                    prgStarter.Value += intDamageToWurmple / 2
                Catch ex As Exception
                    ' A heal that would pass Maximum throws, so the bar is capped at full HP
                    ' instead.
                    prgStarter.Value = prgStarter.Maximum
                End Try
                ' Shown after either the heal or the cap, so the Regained Health text appears even
                ' on a turn when no HP was gained.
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
            ' Counter 0 or 1: Absorb lands and heals before Wurmple's action. A Tackle this turn
            ' hits the healed total.
            If intSSUsedWorm <= 1 Then
                ' Example: Treecko at 3 HP deals an Absorb of 4 and heals 2, reaching 5. A Tackle
                ' of 4 then leaves Treecko at 1 HP instead of making it faint.
                If intHit = 1 Then
                    Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 0.5 * intMultiplierYou) / 100)
                    Try
                        prgWurmple.Value -= intDamageToWurmple
                        If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                        Try
                            ' Example: a damage of 1 adds 0.5. A bar at 10 gives 10.5, stored as
                            ' 10, so no HP is gained. A bar at 11 gives 11.5, stored as 12.
                            prgStarter.Value += intDamageToWurmple / 2
                        Catch ex As Exception
                            prgStarter.Value = prgStarter.Maximum
                        End Try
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
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    ' String Shot comes after Absorb, so the faster order only changes from the
                    ' next turn.
                    Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 0.5 * intMultiplierYou) / 100)
                    Try
                        prgWurmple.Value -= intDamageToWurmple
                        If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                        Try
                            ' If this Absorb makes Wurmple faint, the outer Catch exits first, so
                            ' the String Shot below does not run.
                            prgStarter.Value += intDamageToWurmple / 2
                        Catch ex As Exception
                            prgStarter.Value = prgStarter.Maximum
                        End Try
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
                    ' The count goes from 0 to 1 or from 1 to 2. From 1, this is the String Shot
                    ' that puts Wurmple first from the next turn.
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' Counter at 4 or more: Wurmple acts first, then Absorb always follows.
                If intHit = 1 Then
                    Dim intDamageToYou As Integer = ((((((3.2 * dbl3WurmpleBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50) + 2) * intMultiplierWorm) / 100)
                    Try
                        prgStarter.Value -= intDamageToYou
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
                    intSSUsedWorm += 1
                    MessageBox.Show("Wurmple Used String Shot! Treecko's Speed Cannot Fall Any Lower!", "Battle Box", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' The + 2 term keeps Absorb above 0. With a special attack of 0 or more over a
                ' positive special defense, the lowest value is 2 × 0.75 × 0.85 = 1.275, stored as
                ' 1. Each Absorb that does not throw therefore takes at least 1 HP.
                Dim intDamageToWurmple As Integer = ((((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl3WurmpleBaseSpecialDefense) / 50) + 2) * 1.5 * 0.5 * intMultiplierYou) / 100)
                Try
                    prgWurmple.Value -= intDamageToWurmple
                    If prgWurmple.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    Try
                        ' Example: Treecko at 19 of 20 HP and a damage of 4 would give 21. The
                        ' setter throws, and the Catch sets the bar to 20.
                        prgStarter.Value += intDamageToWurmple / 2
                    Catch ex As Exception
                        prgStarter.Value = prgStarter.Maximum
                    End Try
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
            End If
        End If

    End Sub

End Class
