''' <summary>
''' Plays a turn-based battle between the player's starter, chosen by intStarter, and a rival, with
''' each side's health held in a ProgressBar. Load picks the sprites, bar sizes and visible move
''' buttons. Each button's Click handler then plays one full turn: the player's move, a random foe
''' move and any burn damage. Damage comes from one formula shape over shared stat Doubles, and
''' Growl and Leer replace those Doubles from fixed tables indexed by shared use counters. A faint
''' is detected through the exception a ProgressBar throws for an out-of-range Value, or an explicit
''' throw at 0, and then frmWin or frmGameOver replaces the form.
''' </summary>
Public Class frmRival

    ''' <summary>
    ''' Sets up the battle for the chosen starter: sprites, title, bar sizes, which moves are
    ''' visible and the stat-drop counters. It then announces the battle.
    ''' </summary>
    Private Sub frmRival_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' intStarter 1 is Treecko against Torchic and 2 is Mudkip against Treecko. Any other value
        ' falls to the Else and sets up Torchic against Mudkip. In all three pairings the foe has
        ' one move that carries the × 2 factor against the player's starter: Ember against
        ' Treecko, Absorb against Mudkip and Water Gun against Torchic.
        If intStarter = 1 Then                                                                               'If You Chose Treecko It Will Change Everything To Be Based Around The Pokemon 
            picYou.Image = My.Resources.Treecko_back                                                         'Treecko.
            picRival.Image = My.Resources.Torchic
            Me.Text = "VS Torchic"
            ' Maximum has to be raised before Value. The designer leaves both at 18, and setting
            ' Value to 20 first would throw.
            prgStarter.Maximum = 20
            prgStarter.Value = 20
            ' Each starter keeps one bar size whichever side it is on: Treecko 20, Torchic 21 and
            ' Mudkip 22, as the three branches show. A Torchic foe therefore starts one point
            ' above a Treecko player, and a Mudkip foe one point above a Torchic player.
            prgRival.Maximum = 21
            prgRival.Value = 21
            ' The three starters' buttons share the same three slots in grpBattle. Absorb, Water
            ' Gun and Ember sit at one spot, Pound, Tackle and Scratch at another, and Leer and
            ' Growl at the third. Each branch therefore shows exactly one button per slot and
            ' hides the rest.
            btnGrowl.Hide()
            btnLeer.Show()
            ' Treecko's visible moves are Leer, Pound and Absorb, so btnLeer_Click, btnPound_Click
            ' and btnAbsorb_Click are the handlers that run in this pairing.
            btnPound.Show()
            btnTackle.Hide()
            btnScratch.Hide()
            btnAbsorb.Show()
            btnEmber.Hide()
            btnWaterGun.Hide()
            ' The step counters restart at zero so the first Leer or Growl of this battle takes
            ' the first table entry. The stat values themselves are not reset in this handler.
            intLeerUsed = 0
            ' In this pairing intGrowlUsedGoon counts the foe Torchic's Growls and intLeerUsed
            ' counts the player's Leers. intGrowlUsedYou is left as it was, because none of the
            ' three Treecko handlers reads it.
            intGrowlUsedGoon = 0
            ' MessageBox.Show is modal, and Load runs before the form is first displayed, so the
            ' battle window appears only after the player closes this announcement.
            MessageBox.Show("Rival Wants to Battle! Go Treecko!", "Rival Battle", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intStarter = 2 Then                                                                           'If You Chose Mudkip It Will Change Everything To Be Based Around The Pokemon 
            picYou.Image = My.Resources.Mudkip_back                                                         'Mudkip.
            prgStarter.Maximum = 22
            picRival.Image = My.Resources.treecko
            prgStarter.Value = 22
            prgRival.Maximum = 20
            prgRival.Value = 20
            Me.Text = "VS Treecko"
            ' Mudkip's visible moves are Growl, Tackle and Water Gun, so btnGrowl_Click takes its
            ' intStarter = 2 branch in this pairing.
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Hide()
            btnTackle.Show()
            btnAbsorb.Hide()
            btnEmber.Hide()
            btnWaterGun.Show()
            ' Here intLeerUsed counts the foe Treecko's Leers, which lower dbl7MudkipBaseDefense,
            ' and intGrowlUsedYou counts the player's Growls. intGrowlUsedGoon is not touched,
            ' because no Mudkip handler reads it.
            intLeerUsed = 0
            intGrowlUsedYou = 0
            MessageBox.Show("Rival Wants to Battle! Go Mudkip!", "Rival Battle", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else                                                                                                   'If You Chose Torchic It Will Change Everything To Be Based Around The Pokemon 
            picYou.Image = My.Resources.Torchic_back                                                            'Torchic.
            picRival.Image = My.Resources.Mudkip
            Me.Text = "VS Mudkip"
            prgStarter.Maximum = 21
            prgStarter.Value = 21
            prgRival.Maximum = 22
            prgRival.Value = 22
            ' Torchic's visible moves are Growl, Scratch and Ember, so btnGrowl_Click takes its
            ' Else branch in this pairing.
            btnGrowl.Show()
            btnLeer.Hide()
            btnPound.Hide()
            btnScratch.Show()
            btnTackle.Hide()
            btnAbsorb.Hide()
            btnEmber.Show()
            btnWaterGun.Hide()
            ' intGrowlUsedYou counts the player's Growls and intGrowlUsedGoon counts the foe
            ' Mudkip's. intLeerUsed is not reset here, as no Torchic handler reads it.
            intGrowlUsedYou = 0
            intGrowlUsedGoon = 0
            MessageBox.Show("Rival Wants to Battle! Go Torchic!", "Rival Battle", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Torchic's Scratch turn. The player hits first, then the foe picks Tackle, Growl or Water
    ''' Gun, then a burn on the foe deals its damage.
    ''' </summary>
    Private Sub btnScratch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScratch.Click
        ' Each click is one full turn. The player hits first in this handler, so a faint caused by
        ' Scratch ends the turn before the foe can move or the burn can tick.
        Dim intDamageFromEnemy As Integer
        Dim intDamageFromYou As Integer
        ' Random.Next excludes its upper bound, so the roll is 85 to 100. The foe's move choice
        ' below is 1 to 3, giving each of its three moves an equal chance.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' 1 is Tackle, 2 is Growl and 3, which falls to the Else, is Water Gun.
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        ' The foe gets its own roll, so the two sides' damage varies independently.
        Dim intMultiplierEnemy As Integer = RNG.Next(85, 101)
        ' Damage is ((4.8 × attack × 40 ÷ defense) ÷ 50 + 2) × roll ÷ 100, rounded by CInt to the
        ' nearest integer with ties to even. With attack and defense both 10: 1920 ÷ 10 = 192, ÷
        ' 50 = 3.84, + 2 = 5.84. Roll 100 gives 6, and roll 85 gives 4.964, so 5. The + 2 keeps a
        ' plain hit at 2 or more, since 2 × 0.85 = 1.7 rounds to 2.
        intDamageFromYou = CInt((((4.8 * dbl7TorchicBaseAttack * 40) / dbl6MudkipBaseDefense) / 50 + 2) * intMultiplierYou / 100)
        Try
            ' ProgressBar.Value throws ArgumentOutOfRangeException when set below Minimum or above
            ' Maximum, and this Catch turns that into the faint. A hit larger than the remaining
            ' bar lands here, the bar is set to 0 and the win screen opens. A hit exactly equal to
            ' the remaining bar leaves Value at 0 without throwing, so the next line throws for it.
            prgRival.Value -= intDamageFromYou                                                  'This Is The Players Turn.
            If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
            ' This message is reached only when the subtraction left the foe's bar above 0.
            MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            ' The throw skipped the message in the Try, so it is shown here before the faint
            ' message.
            MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A Value setter that throws leaves the old value in place, so the bar is emptied by
            ' hand. For the explicit throw at exactly 0 the bar is already empty and this
            ' assignment changes nothing.
            prgRival.Value = 0
            MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Hide does not dispose this form, so its instance stays. The other result screen is
            ' hidden so only one outcome shows.
            Me.Hide()
            ' frmWin and frmGameOver are reached through their default instances, so no new result
            ' form is created here.
            frmWin.Show()
            frmGameOver.Hide()
            ' Exit Sub skips the foe's move and the burn tick, both of which would otherwise run
            ' against a foe whose bar is already 0.
            Exit Sub
        End Try
        ' Tackle reads dbl6MudkipBaseAttack. This form halves it when Ember burns and replaces it
        ' from a table when Torchic uses Growl, so its value depends on the earlier turns of the
        ' battle.
        If intEnemyMove = 1 Then                                                                                                                                                  'The Foe Will Choose Between Tackle, Growl, Or Water Gun.
            ' Tackle uses 50 where Scratch and Pound use 40. With attack and defense both 10: 4.4
            ' × 10 × 50 ÷ 10 = 220, ÷ 50 = 4.4, + 2 = 6.4. Roll 100 gives 6 and roll 85 gives
            ' 5.44, so 5.
            intDamageFromEnemy = CInt((((4.4 * dbl6MudkipBaseAttack * 50) / dbl7TorchicBaseDefense) / 50 + 2) * intMultiplierEnemy / 100)
            Try
                ' The player's bar uses the same faint pattern, but its Catch ends in frmGameOver
                ' rather than frmWin.
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
             MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Torchic Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        ElseIf intEnemyMove = 2 Then
            ' intGrowlUsedGoon is shared with the foe Growls in btnGrowl_Click and btnEmber_Click,
            ' and in the shown code only Load resets it. Its position in the table therefore
            ' carries over between handlers within one battle.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                ' Each Growl sets the next fixed value from this table instead of scaling the
                ' current one. The sixth use reaches 3.25, and every later use stays there with
                ' the "cannot fall" message.
                dbl7TorchicBaseAttack = 8.58
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl7TorchicBaseAttack = 6.5
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl7TorchicBaseAttack = 5.2
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl7TorchicBaseAttack = 4.29
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl7TorchicBaseAttack = 3.77
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl7TorchicBaseAttack = 3.25
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' From the seventh Growl on, the counter keeps rising but the attack stays at the
                ' sixth entry, and only the message changes.
                dbl7TorchicBaseAttack = 3.25
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' The × 2 goes with the "Super Effective" message. With special attack and special
            ' defense both 10: 4.4 × 10 × 40 ÷ 10 = 176, ÷ 50 = 3.52, + 2 = 5.52, × 1.5 × 2 =
            ' 16.56. Roll 100 gives 17 and roll 85 gives 14, against a Torchic bar of 21.
            intDamageFromEnemy = CInt((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl7TorchicBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierEnemy / 100)
            Try
                ' At 17 damage any bar below 17 goes straight to the Catch. A full 21-point
                ' Torchic bar therefore survives one top-roll Water Gun but not two.
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Used Water Gun! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Used Water Gun! It's Super Effective!", "Battle Box", _
           MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Torchic Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        End If
        ' Burn damage comes last in the turn, after both moves, and only while lblBurn is red.
        If lblBurn.ForeColor = Color.Red Then
            Try
                ' Value minus 2.75 is a Double that is rounded back to Integer, and the .25 part
                ' always rounds down, so the burn takes 3 per turn: 15 - 2.75 = 12.25 becomes 12.
                ' At 3 the result is 0.25, which becomes 0 and is thrown into the faint path as
                ' well. At 2 it is -0.75, which becomes -1 and throws.
                prgRival.Value = prgRival.Value - 2.75
                If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' The burned side in this handler is the foe, so a burn faint ends in frmWin.
                prgRival.Value = 0
                MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmWin.Show()
                frmGameOver.Hide()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared by Mudkip and Torchic, which both have Growl. For Mudkip the foe Treecko moves first
    ''' and the Growl takes effect after. For Torchic the Growl takes effect before the foe moves,
    ''' so a lowered attack already applies to this turn's Tackle.
    ''' </summary>
    Private Sub btnGrowl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrowl.Click
        ' The counter rises before any branch, so the first press selects table entry 1.
        intGrowlUsedYou += 1
        ' Growl deals no damage, so only the foe's move can hurt on this turn. The single roll
        ' intMultiplierYou serves that foe move in both branches, and no separate foe roll is
        ' drawn.
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' Load hides btnGrowl for Treecko, so the Else below runs for Torchic.
        If intStarter = 2 Then
            If intEnemyMove = 1 Then                                                                               'If The Player Chose Mudkip, Growl Would Drop Treecko's
                Dim intDamageFromYou As Integer                                                                  'Attack.
                ' Treecko's Pound uses the foe factor 4.4. With attack and defense both 10: 4.4 ×
                ' 10 × 40 ÷ 10 = 176, ÷ 50 = 3.52, + 2 = 5.52, so roll 100 gives 6 and roll 85
                ' gives 4.692, so 5. This hit reads dbl6TreeckoBaseAttack before this turn's Growl
                ' lowers it.
                intDamageFromYou = CInt((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl7MudkipBaseDefense) / 50 + 2) * intMultiplierYou / 100)
                Try
                    prgStarter.Value -= intDamageFromYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Treecko Used Pound!", "Battle Box", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Treecko Used Pound!", "Battle Box", _
             MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmGameOver.Show()
                    frmWin.Hide()
                    Exit Sub
                End Try
            ElseIf intEnemyMove = 2 Then
                ' The Leer counter is shared with btnTackle_Click and btnWaterGun_Click, so each
                ' foe Leer takes the next table entry in whichever handler it lands.
                intLeerUsed += 1
                If intLeerUsed = 1 Then
                    ' Leer sets fixed defense values from this table. The sixth use reaches 3, and
                    ' every later use stays there.
                    dbl7MudkipBaseDefense = 7.92
                    MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 2 Then
                    dbl7MudkipBaseDefense = 6
                    MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 3 Then
                    dbl7MudkipBaseDefense = 4.8
                    MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 4 Then
                    dbl7MudkipBaseDefense = 3.96
                    MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 5 Then
                    dbl7MudkipBaseDefense = 3.48
                    MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intLeerUsed = 6 Then
                    dbl7MudkipBaseDefense = 3
                    MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl7MudkipBaseDefense = 3
                    MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Cannot Fall Any Lower!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Dim intDamageFromYou As Integer
                ' Absorb has power 20 and the × 2 factor. With special attack and special defense
                ' both 10: 4.4 × 10 × 20 ÷ 10 = 88, ÷ 50 = 1.76, + 2 = 3.76, × 3 = 11.28. Roll 100
                ' gives 11 and roll 85 gives 9.588, so 10, against a Mudkip bar of 22.
                intDamageFromYou = CInt((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl7MudkipBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierYou / 100)
                Try
                    prgStarter.Value -= intDamageFromYou
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    Try
                        ' The heal is half the damage, added as a Double and rounded back to
                        ' Integer with ties to even. For 5 damage the heal adds 2.5, so a bar at
                        ' 10 becomes 12 and one at 11 becomes 14. A heal past Maximum throws and
                        ' is clamped to Maximum by the inner Catch. The heal only runs if the
                        ' damage above did not throw.
                        prgRival.Value += intDamageFromYou / 2
                    Catch ex As Exception
                        ' Only the heal is clamped here. The damage already taken from Mudkip's
                        ' bar stands.
                        prgRival.Value = prgRival.Maximum
                    End Try
                    MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
            "It's Super Effecitve!", "Battle Box", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    ' This Catch is reached when Mudkip's bar reached 0 or below, and Treecko gets
                    ' no heal on this turn because the inner Try was skipped.
                    MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
                    "It's Super Effective!", "Battle Box", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmGameOver.Show()
                    frmWin.Hide()
                    Exit Sub
                End Try
            End If
            ' Mudkip's Growl table. The sixth use reaches 2.5, and every later use stays there.
            If intGrowlUsedYou = 1 Then                                                                             'Changes The Foe Pokemon's Attack.
                dbl6TreeckoBaseAttack = 6.6
                MessageBox.Show("Mudkip Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 2 Then
                dbl6TreeckoBaseAttack = 5
                MessageBox.Show("Mudkip Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 3 Then
                dbl6TreeckoBaseAttack = 4
                MessageBox.Show("Mudkip Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 4 Then
                dbl6TreeckoBaseAttack = 3.3
                MessageBox.Show("Mudkip Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 5 Then
                dbl6TreeckoBaseAttack = 2.9
                MessageBox.Show("Mudkip Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 6 Then
                dbl6TreeckoBaseAttack = 2.5
                MessageBox.Show("Mudkip Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Presses past the sixth keep dbl6TreeckoBaseAttack at 2.5. At that value and
                ' defense 10, Pound gives 4.4 × 2.5 × 40 ÷ 10 = 44, ÷ 50 = 0.88, + 2 = 2.88, so 3
                ' at roll 100.
                dbl6TreeckoBaseAttack = 2.5
                MessageBox.Show("Mudkip Used Growl! Treecko's Attack Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' Torchic's Growl lowers dbl6MudkipBaseAttack, which only the foe's Tackle reads.
            ' Water Gun uses special attack, so this table does not weaken it.
            If intGrowlUsedYou = 1 Then
                ' Torchic's Growl table. It replaces dbl6MudkipBaseAttack outright, including a
                ' value already halved by a burn.
                dbl6MudkipBaseAttack = 8.58
                MessageBox.Show("Torchic Used Growl! Mudkip's Attack Fell!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 2 Then
                dbl6MudkipBaseAttack = 6.5
                MessageBox.Show("Torchic Used Growl! Mudkip's Attack Fell!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 3 Then
                dbl6MudkipBaseAttack = 5.2
                MessageBox.Show("Torchic Used Growl! Mudkip's Attack Fell!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 4 Then
                dbl6MudkipBaseAttack = 4.29
                MessageBox.Show("Torchic Used Growl! Mudkip's Attack Fell!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 5 Then
                dbl6MudkipBaseAttack = 3.78
                MessageBox.Show("Torchic Used Growl! Mudkip's Attack Fell!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedYou = 6 Then
                dbl6MudkipBaseAttack = 3.25
                MessageBox.Show("Torchic Used Growl! Mudkip's Attack Fell!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl6MudkipBaseAttack = 3.25
                ' The floor matches the sixth entry, and from here on each press changes only the
                ' message.
                MessageBox.Show("Torchic Used Growl! Mudkip's Attack Cannot Fall Any Lower!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' The foe reply comes after the Growl, so Tackle here already uses the lowered attack.
            If intEnemyMove = 1 Then
                Dim intDamageFromEnemy As Integer
                ' Tackle takes intMultiplierYou, the only roll in this handler. After the first
                ' Growl, with defense 10: 4.4 × 8.58 × 50 ÷ 10 = 188.76, ÷ 50 = 3.7752, + 2 =
                ' 5.7752. Roll 100 gives 6, as at full attack, and roll 85 gives 4.909, so 5.
                intDamageFromEnemy = CInt((((4.4 * dbl6MudkipBaseAttack * 50) / dbl7TorchicBaseDefense) / 50 + 2) * intMultiplierYou / 100)
                Try
                    prgStarter.Value -= intDamageFromEnemy
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
             MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Torchic Fainted!", "Battle Box", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmGameOver.Show()
                    frmWin.Hide()
                    Exit Sub
                End Try
            ElseIf intEnemyMove = 2 Then
                ' This is the same counter and table as the foe Growl in btnScratch_Click and
                ' btnEmber_Click, so the steps continue from wherever those handlers left them.
                intGrowlUsedGoon += 1
                If intGrowlUsedGoon = 1 Then
                    dbl7TorchicBaseAttack = 8.58
                    MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 2 Then
                    dbl7TorchicBaseAttack = 6.5
                    MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 3 Then
                    dbl7TorchicBaseAttack = 5.2
                    MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 4 Then
                    dbl7TorchicBaseAttack = 4.29
                    MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 5 Then
                    dbl7TorchicBaseAttack = 3.77
                    MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf intGrowlUsedGoon = 6 Then
                    dbl7TorchicBaseAttack = 3.25
                    MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    dbl7TorchicBaseAttack = 3.25
                    MessageBox.Show("Mudkip Used Growl! Torchic's Attack Cannot Fall Any Lower!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Dim intDamageFromEnemy As Integer
                ' Water Gun reads dbl6MudkipBaseSpecialAttack and dbl7TorchicBaseSpecialDefense,
                ' and no handler in this form assigns either of them, so its damage range stays
                ' fixed for the whole battle.
                intDamageFromEnemy = CInt((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl7TorchicBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierYou / 100)
                Try
                    prgStarter.Value -= intDamageFromEnemy
                    If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Mudkip Used Water Gun! It's Super Effective!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Mudkip Used Water Gun! It's Super Effective!", "Battle Box", _
               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    prgStarter.Value = 0
                    MessageBox.Show("Torchic Fainted!", "Battle Box", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmGameOver.Show()
                    frmWin.Hide()
                    Exit Sub
                End Try
            End If
            ' Burn damage comes after the foe's move, so a burned Mudkip can still act before it
            ' faints.
            If lblBurn.ForeColor = Color.Red Then
                Try
                    prgRival.Value = prgRival.Value - 2.75
                    If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
                    MessageBox.Show("Mudkip Was Hurt By It's Burn!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("Mudkip Was Hurt By It's Burn!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The burned side is the foe, so this faint ends in frmWin, as in
                    ' btnScratch_Click.
                    prgRival.Value = 0
                    MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Hide()
                    frmWin.Show()
                    frmGameOver.Hide()
                    Exit Sub
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Torchic's Ember turn. The player hits first, then the burn chance, then the foe's move, then
    ''' burn damage.
    ''' </summary>
    Private Sub btnEmber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmber.Click
        Dim intDamageFromEnemy As Integer
        Dim intDamageFromYou As Integer
        ' Three rolls are drawn every turn, even when the foe picks Growl and its damage roll goes
        ' unused.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        Dim intMultiplierEnemy As Integer = RNG.Next(85, 101)
        ' The 1.5 × 0.5 product is 0.75, so the smallest hit is 2 × 0.75 × 0.85 = 1.275, which
        ' rounds to 1.
        intDamageFromYou = CInt((((4.8 * dbl7TorchicBaseSpecialAttack * 40) / dbl6MudkipBaseSpecialDefense) / 50 + 2) * 1.5 * 0.5 * intMultiplierYou / 100)
        ' With special attack and special defense both 10: 4.8 × 10 × 40 ÷ 10 = 192, ÷ 50 = 3.84,
        ' + 2 = 5.84, × 0.75 = 4.38. Roll 100 gives 4, and roll 85 gives 3.723, also 4, against a
        ' Mudkip bar of 22.
        Try
            prgRival.Value -= intDamageFromYou
            If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
            MessageBox.Show("Torchic Used Ember! It's Not Very Effective...", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Torchic Used Ember! It's Not Very Effective...", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            prgRival.Value = 0
            MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Hide()
            frmWin.Show()
            frmGameOver.Hide()
            ' A faint from Ember returns before the burn check, so a fainted foe is never marked
            ' as burned.
            Exit Sub
        End Try
        ' intBurnRate is read here, not rolled, so the burn lands only when it already equals 1 as
        ' Ember is used.
        If intBurnRate = 1 And lblBurn.ForeColor <> Color.Red Then
            ' The label's ForeColor holds the burn state. "Burned" starts white on the white form,
            ' so it is invisible. Turning it red both shows it and makes the end-of-turn check
            ' deal burn damage on every later Scratch, Ember or Growl turn.
            lblBurn.ForeColor = Color.Red
            ' This halving runs only on the Ember that burns, so the attack is halved once: 8
            ' becomes 4. The Growl table in btnGrowl sets fixed values, so a later Growl
            ' replaces the halved figure.
            dbl6MudkipBaseAttack = dbl6MudkipBaseAttack / 2
        End If
        ' The foe moves after the burn check, so a Tackle on the turn the burn lands already uses
        ' the halved attack. With attack 10 halved to 5 and defense 10: 4.4 × 5 × 50 ÷ 10 = 110, ÷
        ' 50 = 2.2, + 2 = 4.2, so roll 100 gives 4 rather than 6.
        If intEnemyMove = 1 Then
            intDamageFromEnemy = CInt((((4.4 * dbl6MudkipBaseAttack * 50) / dbl7TorchicBaseDefense) / 50 + 2) * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
         MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Torchic Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        ElseIf intEnemyMove = 2 Then
            ' This shares intGrowlUsedGoon and the table values with the foe Growls in
            ' btnScratch_Click and btnGrowl_Click.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                dbl7TorchicBaseAttack = 8.58
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl7TorchicBaseAttack = 6.5
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl7TorchicBaseAttack = 5.2
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl7TorchicBaseAttack = 4.29
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl7TorchicBaseAttack = 3.77
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl7TorchicBaseAttack = 3.25
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl7TorchicBaseAttack = 3.25
                MessageBox.Show("Mudkip Used Growl! Torchic's Attack Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' The burn's halving touches only dbl6MudkipBaseAttack, so Water Gun keeps its full
            ' strength on a burned foe.
            intDamageFromEnemy = CInt((((4.4 * dbl6MudkipBaseSpecialAttack * 40) / dbl7TorchicBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Used Water Gun! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Used Water Gun! It's Super Effective!", "Battle Box", _
           MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Torchic Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        End If
        ' This tick also runs on the turn the burn was set above, so a burning Ember costs the foe
        ' its Ember damage plus the burn's 3.
        If lblBurn.ForeColor = Color.Red Then
            Try
                prgRival.Value = prgRival.Value - 2.75
                If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Mudkip Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Mudkip Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgRival.Value = 0
                MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmWin.Show()
                frmGameOver.Hide()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mudkip's Tackle turn. Unlike the Torchic and Treecko moves, the foe Treecko moves first and
    ''' Mudkip hits after, so Mudkip's hit can follow a foe Absorb heal.
    ''' </summary>
    Private Sub btnTackle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTackle.Click
        ' Mudkip's turns run the foe's move first, so a faint caused by the foe returns before
        ' Mudkip attacks. Neither side can be burned in this pairing, so no burn tick follows
        ' Mudkip's hit.
        Dim intDamageFromEnemy As Integer
        Dim intDamageFromYou As Integer
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' 1 is Pound, 2 is Leer and 3, which falls to the Else, is Absorb.
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        Dim intMultiplierEnemy As Integer = RNG.Next(85, 101)
        If intEnemyMove = 1 Then
            ' Pound reads dbl7MudkipBaseDefense, which the foe's own Leer lowers. At the Leer
            ' floor of 3 with attack 10: 4.4 × 10 × 40 ÷ 3 = 586.67, ÷ 50 = 11.73, + 2 = 13.73.
            ' Roll 100 gives 14 and roll 85 gives 11.67, so 12.
            intDamageFromEnemy = CInt((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl7MudkipBaseDefense) / 50 + 2) * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Treecko Used Pound!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Used Pound!", "Battle Box", _
         MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        ElseIf intEnemyMove = 2 Then
            ' This is the same counter and table as the Leer branches in btnGrowl_Click and
            ' btnWaterGun_Click.
            intLeerUsed += 1
            If intLeerUsed = 1 Then
                dbl7MudkipBaseDefense = 7.92
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 2 Then
                dbl7MudkipBaseDefense = 6
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 3 Then
                dbl7MudkipBaseDefense = 4.8
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 4 Then
                dbl7MudkipBaseDefense = 3.96
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 5 Then
                dbl7MudkipBaseDefense = 3.48
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 6 Then
                dbl7MudkipBaseDefense = 3
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl7MudkipBaseDefense = 3
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' This is the same Absorb formula as in btnGrowl_Click. With both special stats at 10
            ' it deals 10 or 11, and neither stat is assigned anywhere in this form.
            intDamageFromEnemy = CInt((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl7MudkipBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                Try
                    ' The foe's Absorb heals the rival bar by half the damage, rounded with ties
                    ' to even. It is clamped to Maximum by the inner Catch.
                    prgRival.Value += intDamageFromEnemy / 2
                Catch ex As Exception
                    ' With a Treecko bar of 20, a 5.5 heal from 18 gives 23.5, which rounds to 24
                    ' and throws. The Catch then leaves the bar at 20.
                    prgRival.Value = prgRival.Maximum
                End Try
                MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
            "It's Super Effecitve!", "Battle Box", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
            "It's Super Effective!", "Battle Box", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        End If
        ' Mudkip's Tackle uses the player factor 4.8 and power 50. With attack and defense both
        ' 10: 4.8 × 10 × 50 ÷ 10 = 240, ÷ 50 = 4.8, + 2 = 6.8, so roll 100 gives 7 and roll 85
        ' gives 5.78, so 6. No handler in this form assigns dbl7MudkipBaseAttack or
        ' dbl6TreeckoBaseDefense.
        intDamageFromYou = CInt((((4.8 * dbl7MudkipBaseAttack * 50) / dbl6TreeckoBaseDefense) / 50 + 2) * intMultiplierYou / 100)
        Try
            ' The hit lands on the bar as the foe's move left it, including any Absorb heal from
            ' this same turn.
            prgRival.Value -= intDamageFromYou
            If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
            MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Mudkip Used Tackle!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            prgRival.Value = 0
            MessageBox.Show("Treecko Fainted!", "Battle Box", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Hide()
            frmWin.Show()
            frmGameOver.Hide()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Mudkip's Water Gun turn. As with Tackle, the foe moves first and Mudkip's hit comes last.
    ''' </summary>
    Private Sub btnWaterGun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWaterGun.Click
        ' The turn order and the foe-move code match btnTackle_Click, and only the player's
        ' closing hit differs.
        Dim intDamageFromYou As Integer
        Dim intDamageFromEnemy As Integer
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        Dim intMultiplierEnemy As Integer = RNG.Next(85, 101)
        If intEnemyMove = 1 Then
            intDamageFromEnemy = CInt((((4.4 * dbl6TreeckoBaseAttack * 40) / dbl7MudkipBaseDefense) / 50 + 2) * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Treecko Used Pound!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Used Pound!", "Battle Box", _
         MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        ElseIf intEnemyMove = 2 Then
            intLeerUsed += 1
            If intLeerUsed = 1 Then
                dbl7MudkipBaseDefense = 7.92
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 2 Then
                dbl7MudkipBaseDefense = 6
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 3 Then
                dbl7MudkipBaseDefense = 4.8
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 4 Then
                dbl7MudkipBaseDefense = 3.96
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 5 Then
                dbl7MudkipBaseDefense = 3.48
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intLeerUsed = 6 Then
                dbl7MudkipBaseDefense = 3
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl7MudkipBaseDefense = 3
                MessageBox.Show("Treecko Used Leer! Foe Mudkip's Defense Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' The foe's Absorb deals 10 or 11 with both special stats at 10, and the heal below
            ' adds half of that: 5 for 10 damage and 5.5 for 11.
            intDamageFromEnemy = CInt((((4.4 * dbl6TreeckoBaseSpecialAttack * 20) / dbl7MudkipBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                Try
                    prgRival.Value += intDamageFromEnemy / 2
                Catch ex As Exception
                    ' As in btnTackle_Click, a heal past the Treecko bar's Maximum of 20 ends at
                    ' 20.
                    prgRival.Value = prgRival.Maximum
                End Try
                MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
            "It's Super Effecitve!", "Battle Box", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
            "It's Super Effective!", "Battle Box", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Mudkip Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        End If
        ' The × 0.5 goes with the "Not Very Effective" message. The smallest hit is 2 × 0.75 ×
        ' 0.85 = 1.275, which rounds to 1.
        intDamageFromYou = CInt((((4.8 * dbl7MudkipBaseSpecialAttack * 40) / dbl6TreeckoBaseSpecialDefense) / 50 + 2) * 1.5 * 0.5 * intMultiplierYou / 100)            'The Players Turn.
        Try
            ' With special attack and special defense both 10 the hit is 4, as the comment above
            ' traces. A 20-point Treecko bar with no heals therefore needs five Water Guns, the
            ' fifth reaching exactly 0, against three Tackles at 7.
            prgRival.Value -= intDamageFromYou
            If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
            MessageBox.Show("Mudkip Used Water Gun! It's Not Very Effective...", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Mudkip Used Water Gun! It's Not Very Effective...", "Battle Box", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            prgRival.Value = 0
            MessageBox.Show("Treecko Fainted!", "Battle Box", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The foe fainted, so the result is frmWin, and the form is only hidden.
            Me.Hide()
            frmWin.Show()
            frmGameOver.Hide()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Treecko's Pound turn. The player hits first, then the foe picks Scratch, Growl or Ember.
    ''' Only Ember can burn, and the burn then hurts Treecko at the end of this and every later
    ''' Treecko turn.
    ''' </summary>
    Private Sub btnPound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPound.Click
        ' Treecko's turns have the player hit first, then the foe moves, and then Treecko's own
        ' burn ticks.
        Dim intDamageFromYou As Integer
        Dim intDamageFromEnemy As Integer
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' 1 is Scratch, 2 is Growl and 3, which falls to the Else, is Ember.
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        Dim intMultiplierEnemy As Integer = RNG.Next(85, 101)
        ' Pound reads dbl6TorchicBaseDefense, which btnLeer_Click lowers. With attack 10 and
        ' defense at the Leer floor of 2.25: 4.8 × 10 × 40 ÷ 2.25 = 853.33, ÷ 50 = 17.07, + 2 =
        ' 19.07, so roll 100 gives 19 against a Torchic bar of 21.
        intDamageFromYou = CInt((((4.8 * dbl7TreeckoBaseAttack * 40) / dbl6TorchicBaseDefense) / 50 + 2) * intMultiplierYou / 100)
        Try
            prgRival.Value -= intDamageFromYou
            If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
            MessageBox.Show("Treecko Used Pound!", "Battle Box", _
    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Treecko Used Pound!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            prgRival.Value = 0
            ' The foe Torchic fainted, so this ends in frmWin.
            MessageBox.Show("Torchic Fainted!", "Battle Box", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Hide()
            frmWin.Show()
            frmGameOver.Hide()
            Exit Sub
        End Try
        If intEnemyMove = 1 Then
            ' The foe's Scratch uses factor 4.4 and reads dbl7TreeckoBaseDefense, which nothing in
            ' this form assigns. With attack and defense both 10 it deals 6 at roll 100 and 5 at
            ' roll 85.
            intDamageFromEnemy = CInt((((4.4 * dbl6TorchicBaseAttack * 40) / dbl7TreeckoBaseDefense) / 50 + 2) * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        ElseIf intEnemyMove = 2 Then
            ' intGrowlUsedGoon is shared with the foe Growls in btnLeer_Click and btnAbsorb_Click.
            ' Load resets it in the Treecko branch.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                ' Growl values come from this fixed table. The sixth entry, 2.75, is the floor.
                dbl7TreeckoBaseAttack = 7.26
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl7TreeckoBaseAttack = 5.5
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl7TreeckoBaseAttack = 4.4
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl7TreeckoBaseAttack = 3.63
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl7TreeckoBaseAttack = 3.19
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl7TreeckoBaseAttack = 2.75
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' The floor matches the sixth entry, and from here on each foe Growl changes only
                ' the message.
                dbl7TreeckoBaseAttack = 2.75
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' With special attack and special defense both 10: 4.4 × 10 × 40 ÷ 10 = 176, ÷ 50 =
            ' 3.52, + 2 = 5.52, × 3 = 16.56. Roll 100 gives 17 and roll 85 gives 14.076, so 14,
            ' against a Treecko bar of 20.
            intDamageFromEnemy = CInt((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl7TreeckoBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                ' A faint from Ember exits before the burn check below, so a fainted Treecko is
                ' never marked as burned.
                Exit Sub
            End Try
            ' Only the foe's Ember sets Treecko's burn. The first time it does with intBurnRate
            ' at 1, Treecko's attack halves, and once only.
            If intBurnRate = 1 And lblBurnYou.ForeColor <> Color.Red Then
                lblBurnYou.ForeColor = Color.Red
                ' The halving works on whatever value is current, so at the Growl floor of 2.75 it
                ' gives 1.375. A later foe Growl sets its table value instead, which can lift the
                ' attack back above the halved figure.
                dbl7TreeckoBaseAttack = dbl7TreeckoBaseAttack / 2
            End If
        End If
        ' This runs on the Ember turn that set the burn and on every later Pound, Leer or Absorb
        ' turn, because all three handlers end with this check.
        If lblBurnYou.ForeColor = Color.Red Then
            Try
                ' The same rounding as the foe's burn applies: each turn costs 3, and a bar at 3
                ' or less goes into the faint path.
                prgStarter.Value = prgStarter.Value - 2.75
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Treecko Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Treecko's Leer turn. The defense drop takes effect before the foe moves and counts for Pound
    ''' from the next press on.
    ''' </summary>
    Private Sub btnLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeer.Click
        ' The counter rises before the table, so the first Leer takes entry 1. For this pairing
        ' Load resets it in the Treecko branch.
        intLeerUsed += 1
        Dim intDamageFromEnemy As Integer
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        ' Leer deals no damage, so the one roll here serves the foe's Scratch or Ember, and no
        ' separate foe roll is drawn.
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        ' Leer sets fixed defense values from this table. The sixth entry, 2.25, is the floor.
        If intLeerUsed = 1 Then
            dbl6TorchicBaseDefense = 5.94
            MessageBox.Show("Treecko Used Leer! Foe Torchic's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 2 Then
            dbl6TorchicBaseDefense = 4.5
            MessageBox.Show("Treecko Used Leer! Foe Torchic's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 3 Then
            dbl6TorchicBaseDefense = 3.6
            MessageBox.Show("Treecko Used Leer! Foe Torchic's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 4 Then
            dbl6TorchicBaseDefense = 2.97
            MessageBox.Show("Treecko Used Leer! Foe Torchic's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 5 Then
            dbl6TorchicBaseDefense = 2.61
            MessageBox.Show("Treecko Used Leer! Foe Torchic's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intLeerUsed = 6 Then
            dbl6TorchicBaseDefense = 2.25
            MessageBox.Show("Treecko Used Leer! Foe Torchic's Defense Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Leers past the sixth keep the defense at 2.25, and from here on each press changes
            ' only the message.
            dbl6TorchicBaseDefense = 2.25
            MessageBox.Show("Treecko Used Leer! Foe Torchic's Defense Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        If intEnemyMove = 1 Then                                                                              'The Foe Will Choose Between Scratch, Growl, Or Ember.
            ' This is the same Scratch as in btnPound_Click, except that its roll is
            ' intMultiplierYou.
            intDamageFromEnemy = CInt((((4.4 * dbl6TorchicBaseAttack * 40) / dbl7TreeckoBaseDefense) / 50 + 2) * intMultiplierYou / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        ElseIf intEnemyMove = 2 Then
            ' This is the same shared counter and table as the foe Growl in btnPound_Click and
            ' btnAbsorb_Click.
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                dbl7TreeckoBaseAttack = 7.26
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl7TreeckoBaseAttack = 5.5
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl7TreeckoBaseAttack = 4.4
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl7TreeckoBaseAttack = 3.63
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl7TreeckoBaseAttack = 3.19
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl7TreeckoBaseAttack = 2.75
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl7TreeckoBaseAttack = 2.75
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' This is the same Ember as in btnPound_Click, using intMultiplierYou, with 17 or 14
            ' damage at both special stats 10.
            intDamageFromEnemy = CInt((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl7TreeckoBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierYou / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
            ' As in btnPound_Click, the burn is set only while intBurnRate equals 1 and Treecko is
            ' not yet burned, so the attack halves once per battle.
            If intBurnRate = 1 And lblBurnYou.ForeColor <> Color.Red Then
                lblBurnYou.ForeColor = Color.Red
                dbl7TreeckoBaseAttack = dbl7TreeckoBaseAttack / 2
            End If
        End If
        ' The burn ticks after the foe's move, including on the turn the burn was set.
        If lblBurnYou.ForeColor = Color.Red Then
            Try
                prgStarter.Value = prgStarter.Value - 2.75
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Treecko Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Treecko's Absorb turn. The player's damage and heal come first, then the foe's move, then a
    ''' burn on Treecko.
    ''' </summary>
    Private Sub btnAbsorb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbsorb.Click
        ' The player hits and heals first, then the foe moves, and then Treecko's burn ticks.
        Dim intDamageFromYou As Integer
        Dim intDamageFromEnemy As Integer
        Dim intMultiplierYou As Integer = RNG.Next(85, 101)
        Dim intEnemyMove As Integer = RNG.Next(1, 4)
        Dim intMultiplierEnemy As Integer = RNG.Next(85, 101)
        ' Absorb uses 20 where the other moves use 40, which halves the first term. The × 0.5 goes
        ' with the "Not Very Effective" message. With special attack and special defense both 10:
        ' 4.8 × 10 × 20 ÷ 10 = 96, ÷ 50 = 1.92, + 2 = 3.92, × 0.75 = 2.94. Roll 100 gives 3 and
        ' roll 85 gives 2.499, so 2.
        intDamageFromYou = CInt((((4.8 * dbl7TreeckoBaseSpecialAttack * 20) / dbl6TorchicBaseSpecialDefense) / 50 + 2) * 1.5 * 0.5 * intMultiplierYou / 100)
        Try
            ' At 3 damage per hit a 21-point Torchic bar takes seven Absorbs, the seventh reaching
            ' exactly 0. Pound at 6 takes four.
            prgRival.Value -= intDamageFromYou
            If prgRival.Value = 0 Then Throw New ArgumentOutOfRangeException()
            Try
                ' The heal is half of this turn's damage, rounded with ties to even. A 3-point hit
                ' adds 1.5, and a 2-point hit adds 1. It is skipped when the hit above threw.
                ' Healing past Maximum throws and is clamped to Maximum.
                prgStarter.Value += intDamageFromYou / 2
            Catch ex As Exception
                ' At full health of 20, adding 1.5 gives 21.5, which rounds to 22 and throws, so
                ' the bar stays at 20. From 19 it gives 20.5, which rounds to 20 without throwing.
                prgStarter.Value = prgStarter.Maximum
            End Try
            MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
            "It's Not Very Effective...", "Battle Box", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Treecko Used Absorb! Treecko Regained Health! " & _
           "It's Not Very Effective...", "Battle Box", _
           MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The foe Torchic fainted, so this ends in frmWin, and the foe's move and the burn
            ' tick are skipped.
            prgRival.Value = 0
            MessageBox.Show("Torchic Fainted!", "Battle Box", _
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Hide()
            frmWin.Show()
            frmGameOver.Hide()
            Exit Sub
        End Try
        If intEnemyMove = 1 Then
            ' This is the same Scratch as in btnPound_Click, using the foe's own roll.
            intDamageFromEnemy = CInt((((4.4 * dbl6TorchicBaseAttack * 40) / dbl7TreeckoBaseDefense) / 50 + 2) * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Tochic Used Scratch!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                ' The two result forms are switched in the other order here, with the same
                ' outcome: frmGameOver shows.
                frmWin.Hide()
                frmGameOver.Show()
                Exit Sub
            End Try
        ElseIf intEnemyMove = 2 Then
            intGrowlUsedGoon += 1
            If intGrowlUsedGoon = 1 Then
                dbl7TreeckoBaseAttack = 7.26
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 2 Then
                dbl7TreeckoBaseAttack = 5.5
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 3 Then
                dbl7TreeckoBaseAttack = 4.4
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 4 Then
                dbl7TreeckoBaseAttack = 3.63
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 5 Then
                dbl7TreeckoBaseAttack = 3.19
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf intGrowlUsedGoon = 6 Then
                dbl7TreeckoBaseAttack = 2.75
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Fell!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                dbl7TreeckoBaseAttack = 2.75
                MessageBox.Show("Torchic Used Growl! Treecko's Attack Cannot Fall Any Lower!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' This is the same Ember as in btnPound_Click, using the foe's own roll, with 17 or 14
            ' damage at both special stats 10.
            intDamageFromEnemy = CInt((((4.4 * dbl6TorchicBaseSpecialAttack * 40) / dbl7TreeckoBaseSpecialDefense) / 50 + 2) * 1.5 * 2 * intMultiplierEnemy / 100)
            Try
                prgStarter.Value -= intDamageFromEnemy
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Torchic Used Ember! It's Super Effective!", "Battle Box", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                Exit Sub
            End Try
            ' This is the same one-time burn and halving as in btnPound_Click and btnLeer_Click.
            If intBurnRate = 1 And lblBurnYou.ForeColor <> Color.Red Then
                lblBurnYou.ForeColor = Color.Red
                dbl7TreeckoBaseAttack = dbl7TreeckoBaseAttack / 2
            End If
        End If
        ' The burn tick comes after the foe's move, so an Ember that burns this turn also deals
        ' burn damage this turn.
        If lblBurnYou.ForeColor = Color.Red Then
            Try
                prgStarter.Value = prgStarter.Value - 2.75
                If prgStarter.Value = 0 Then Throw New ArgumentOutOfRangeException()
                MessageBox.Show("Treecko Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Treecko Was Hurt By It's Burn!", "Battle Box", _
MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                prgStarter.Value = 0
                MessageBox.Show("Treecko Fainted!", "Battle Box", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Hide()
                frmGameOver.Show()
                frmWin.Hide()
                ' A burn faint is the player's own, so it ends in frmGameOver.
                Exit Sub
            End Try
        End If
    End Sub
End Class
