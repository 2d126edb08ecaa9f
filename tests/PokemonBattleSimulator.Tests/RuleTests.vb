''' <summary>The rules the battles rest on: stat stages, turn order, burns, heals and faints.</summary>
Public Class RuleTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each one starts from Fresh's state: every form
    ''' closed, every module field back to its first value, and every foe on its first move.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub StatStagesFallToTheirFloor()
        intStarter = 1
        ' A Move of 2 makes each foe pick its second move, here the rival Torchic's Growl.
        Dice.Move = 2
        Run(Sub()
                Battle("frmRival", "btnLeer", 1)
                ' One stage takes a stat to 0.66 of its value: Torchic's Defense 9 × 0.66 = 5.94,
                ' and Treecko's Attack 11 × 0.66 = 7.26.
                Assert.Equal(5.94, dbl6TorchicBaseDefense)
                Assert.Equal(7.26, dbl7TreeckoBaseAttack)
                Assert.Equal({"Treecko Used Leer! Foe Torchic's Defense Fell!", "Torchic Used Growl! Treecko's Attack Fell!"}, Boxes)
                ' The rival form is still showing, so these presses go on from the first one, and
                ' Battle clears Boxes again, leaving the twelve boxes of these six presses.
                Battle("frmRival", "btnLeer", 6)
                ' After six stages a stat rests at a quarter of its starting value: 9 × 0.25 =
                ' 2.25 and 11 × 0.25 = 2.75.
                Assert.Equal(2.25, dbl6TorchicBaseDefense)
                Assert.Equal(2.75, dbl7TreeckoBaseAttack)
            End Sub)
        ' Boxes 8 and 9 come from the fifth of these presses, the sixth stage in all; the sixth
        ' press, in boxes 10 and 11, finds the floor already reached.
        Assert.Equal("Torchic Used Growl! Treecko's Attack Fell!", Boxes(9))
        Assert.Equal({"Treecko Used Leer! Foe Torchic's Defense Cannot Fall Any Lower!", "Torchic Used Growl! Treecko's Attack Cannot Fall Any Lower!"}, Boxes.Skip(10))
    End Sub

    <Fact>
    Public Sub StringShotMakesWurmpleMoveFirst()
        intStarter = 2
        Dice.Move = 2
        Run(Sub()
                Battle("frmWurmple", "btnTackle", 1)
                ' Mudkip still moves first on the turn that String Shot is used; only the next
                ' turn's order changes.
                Assert.Equal({"Mudkip Used Tackle!", "Wurmple Used String Shot! Mudkip's Speed Sharply Fell!"}, Boxes)
                ' Back to Tackle, so the second press shows whether the Speed drop alone changed
                ' the order.
                Dice.Move = 1
                Forms.frmWurmple.prgWurmple.Value = 18
                Battle("frmWurmple", "btnTackle", 1)
            End Sub)
        ' The counter went up once, for the single String Shot, and the Tackle turn left it as it
        ' was.
        Assert.Equal(1, intSSUsedWorm)
        Assert.Equal({"Wurmple Used Tackle!", "Mudkip Used Tackle!"}, Boxes)
    End Sub

    ''' <summary>Every press plays the player's move and Wurmple's reply, in the order the counter sets.</summary>
    <Theory>
    <InlineData("frmWurmple", 1, "btnLeer", 0, 1, "Treecko Used Leer! Foe Wurmple's Defense Fell!", "Wurmple Used Tackle!")>
    <InlineData("frmWurmple", 1, "btnLeer", 2, 1, "Wurmple Used Tackle!", "Treecko Used Leer! Foe Wurmple's Defense Fell!")>
    <InlineData("frmWurmple", 1, "btnLeer", 4, 2, "Wurmple Used String Shot! Treecko's Speed Cannot Fall Any Lower!", "Treecko Used Leer! Foe Wurmple's Defense Fell!")>
    <InlineData("frmWurmple", 3, "btnScratch", 4, 2, "Wurmple Used String Shot! Torchic's Speed Cannot Fall Any Lower!", "Torchic Used Scratch!")>
    <InlineData("frmWurmple", 3, "btnEmber", 4, 1, "Wurmple Used Tackle!", "Torchic Used Ember! It's Super Effective!")>
    <InlineData("frmWurmple", 1, "btnPound", 4, 1, "Wurmple Used Tackle!", "Treecko Used Pound!")>
    <InlineData("frmBossWurmple", 1, "btnLeer", 0, 1, "Treecko Used Leer! Foe Wurmple's Defense Fell!", "Wurmple Used Tackle!")>
    <InlineData("frmBossWurmple", 1, "btnLeer", 2, 2, "Wurmple Used String Shot! Treecko's Speed Sharply Fell!", "Treecko Used Leer! Foe Wurmple's Defense Fell!")>
    Public Sub EachPressIsAWholeTurn(form As String, starter As Integer, move As String, counter As Integer, wurmpleMove As Integer, first As String, second As String)
        intStarter = starter
        ' The counter is seeded as if String Shot had already been used that many times: 0 leaves
        ' the player first, 2 or 4 puts Wurmple first, and at 4 a further String Shot on the
        ' regular Wurmple finds Speed already at its floor.
        intSSUsedWorm = counter
        Dice.Move = wurmpleMove
        Run(Sub() Battle(form, move, 1))
        Assert.Equal({first, second}, Boxes.Take(2))
    End Sub

    ''' <summary>Water Gun is 1.5 times as strong whoever moves first; Ember alone doubles.</summary>
    <Theory>
    <InlineData("frmWurmple", 0, 7)>
    <InlineData("frmWurmple", 1, 7)>
    <InlineData("frmWurmple", 4, 7)>
    <InlineData("frmBossWurmple", 1, 12)>
    Public Sub WaterGunDamageDoesNotDependOnTurnOrder(form As String, counter As Integer, left As Integer)
        intStarter = 2
        intSSUsedWorm = counter
        Dice.Move = 2
        ' Battle returns the form, so its Wurmple bar is read right after the single Water Gun: 7
        ' on the regular Wurmple whatever the counter, 12 on the boss.
        Run(Sub() Assert.Equal(left, CType(Battle(form, "btnWaterGun", 1).Controls("prgWurmple"), ProgressBar).Value))
    End Sub

    <Theory>
    <InlineData(1, 15, 6.5)>
    <InlineData(2, 18, 13)>
    Public Sub EmberBurnsOnlyWhenTheBurnRateIsOne(burnRate As Integer, left As Integer, attack As Double)
        intStarter = 3
        intBurnRate = burnRate
        Run(Sub()
                Battle("frmRival", "btnEmber", 1)
                Assert.Equal(burnRate = 1, Forms.frmRival.lblBurn.ForeColor = Color.Red)
                ' The burn costs the rival 3 more HP: 18 is left without it and 15 with it.
                Assert.Equal(left, Forms.frmRival.prgRival.Value)
            End Sub)
        ' A burn halves Mudkip's Attack, from 13 to 6.5; unburned, it stays at 13.
        Assert.Equal(attack, dbl6MudkipBaseAttack)
        Assert.Equal(burnRate = 1, Boxes.Contains("Mudkip Was Hurt By It's Burn!"))
    End Sub

    <Theory>
    <InlineData(20, 20)>
    <InlineData(10, 12)>
    Public Sub AbsorbHealsHalfItsDamageUpToFullHealth(health As Integer, healed As Integer)
        intStarter = 1
        ' Move 2 makes Wurmple answer with String Shot, so the starter's bar moves only by the
        ' heal: 10 rises to 12, while 20 stays at 20.
        Dice.Move = 2
        Run(Sub()
                ' The form is shown first so the starter's bar can be lowered before the turn;
                ' Battle then shows the already open form.
                Forms.frmWurmple.Show()
                Forms.frmWurmple.prgStarter.Value = health
                Battle("frmWurmple", "btnAbsorb", 1)
                Assert.Equal(healed, Forms.frmWurmple.prgStarter.Value)
                Assert.Equal(14, Forms.frmWurmple.prgWurmple.Value)
            End Sub)
        Assert.DoesNotContain("Wurmple Fainted!", Boxes)
    End Sub

    ''' <summary>A hit or a burn that leaves exactly 0 faints, as one past 0 does.</summary>
    <Theory>
    <InlineData("frmZigzagoon", 1, "btnPound", "prgZigzagoonHP", 4, "frmWurmple")>
    <InlineData("frmBossWurmple", 3, "btnScratch", "prgWurmple", 6, "frmRival")>
    <InlineData("frmRival", 3, "btnEmber", "prgRival", 7, "frmWin")>
    Public Sub AHitOrBurnToZeroFaints(form As String, starter As Integer, move As String, bar As String, health As Integer, nextScreen As String)
        intStarter = starter
        ' A burn rate of 1 makes Ember burn, so in the rival case the burn as well as the hit
        ' counts toward the bar reaching exactly 0.
        intBurnRate = 1
        Run(Sub()
                Screen(form).Show()
                CType(Screen(form).Controls(bar), ProgressBar).Value = health
                Battle(form, move, 1)
                Assert.Equal({nextScreen}, Showing())
            End Sub)
    End Sub

    ''' <summary>The rival Torchic's first Growl takes the first stage, whichever of Treecko's moves it answers.</summary>
    <Theory>
    <InlineData("btnPound")>
    <InlineData("btnAbsorb")>
    Public Sub TheRivalsFirstGrowlTakesTheFirstStage(move As String)
        intStarter = 1
        ' With Move 2, the rival Torchic answers with Growl, and 11 × 0.66 = 7.26 is one stage off
        ' Treecko's Attack whether it answered Pound or Absorb.
        Dice.Move = 2
        Run(Sub() Battle("frmRival", move, 1))
        Assert.Equal(7.26, dbl7TreeckoBaseAttack)
    End Sub

    ''' <summary>Mudkip's Tackle reads the rival's Defense, so Growl on the rival's Attack leaves it as it was.</summary>
    <Fact>
    Public Sub MudkipsTackleOnTheRivalIgnoresItsGrowl()
        intStarter = 2
        Dice.Move = 2
        Run(Sub()
                ' With Move 2, the rival Treecko answers each press with its second move, while
                ' six Growls bring its Attack to the floor, 10 × 0.25 = 2.5, before the Tackle.
                Battle("frmRival", "btnGrowl", 6)
                Battle("frmRival", "btnTackle", 1)
                Assert.Equal(2.5, dbl6TreeckoBaseAttack)
                Assert.Equal(12, Forms.frmRival.prgRival.Value)
            End Sub)
    End Sub
End Class
