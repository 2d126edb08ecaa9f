''' <summary>
''' Each battle played out from its form's own Show() and move buttons: a win leads on to the next
''' form, a faint to frmGameOver. The foe's attack is set to 0 (a 2 HP hit) for a win and to 100
''' (a one-hit faint) for a loss; every foe picks its first move.
''' </summary>
Public Class BattleTests
    Public Sub New()
        Fresh()
    End Sub

    <Theory>
    <InlineData(1, "btnPound", 1, "frmWurmple")>
    <InlineData(2, "btnTackle", 3, "frmBossWurmple")>
    <InlineData(3, "btnScratch", 2, "frmWurmple")>
    Public Sub BeatingZigzagoonLeadsToWurmpleOrTheBoss(starter As Integer, move As String, boss As Integer, nextBattle As String)
        intStarter = starter
        intBoss = boss
        dbl5ZigzagoonBaseAttack = 0
        Run(Sub()
                Battle("frmZigzagoon", move)
                Assert.Equal({nextBattle}, Showing())
                Assert.Equal(0, Forms.frmZigzagoon.prgZigzagoonHP.Value)
            End Sub)
        Assert.True(Boxes.Where(Function(text) text = "Zigzagoon Used Tackle!").Count() > 3)
        Assert.Single(Boxes, "Zigzagoon Fainted!")
    End Sub

    <Fact>
    Public Sub FaintingToZigzagoonShowsGameOver()
        intStarter = 1
        dbl5ZigzagoonBaseAttack = 100
        Run(Sub()
                Battle("frmZigzagoon", "btnPound")
                Assert.Equal({"frmGameOver"}, Showing())
            End Sub)
        Assert.Equal({"Treecko Used Pound!", "Zigzagoon Used Tackle!", "Treecko Fainted!"}, Boxes)
    End Sub

    <Theory>
    <InlineData(1, "btnPound")>
    <InlineData(2, "btnWaterGun")>
    <InlineData(3, "btnScratch")>
    Public Sub BeatingWurmpleLeadsToTheRival(starter As Integer, move As String)
        intStarter = starter
        dbl3WurmpleBaseAttack = 0
        Run(Sub()
                Battle("frmWurmple", move)
                Assert.Equal({"frmRival"}, Showing())
            End Sub)
        Assert.Contains("Wurmple Fainted!", Boxes)
    End Sub

    <Fact>
    Public Sub FaintingToWurmpleShowsGameOver()
        intStarter = 2
        dbl3WurmpleBaseAttack = 100
        Run(Sub()
                Battle("frmWurmple", "btnTackle")
                Assert.Equal({"frmGameOver"}, Showing())
            End Sub)
        Assert.Equal("Mudkip Fainted!", Boxes.Last())
    End Sub

    <Fact>
    Public Sub BeatingTheBossWurmpleLeadsToTheRival()
        intStarter = 3
        dbl6WurmpleBaseAttack = 0
        Run(Sub()
                Battle("frmBossWurmple", "btnScratch")
                Assert.Equal({"frmRival"}, Showing())
            End Sub)
        Assert.Contains("Wurmple Fainted!", Boxes)
    End Sub

    ''' <summary>The foe still moves in the turn it faints, so the player's bar must be left whole.</summary>
    <Theory>
    <InlineData(1, "btnPound", "Torchic Fainted!")>
    <InlineData(1, "btnAbsorb", "Torchic Fainted!")>
    <InlineData(2, "btnTackle", "Treecko Fainted!")>
    <InlineData(3, "btnEmber", "Mudkip Fainted!")>
    <InlineData(3, "btnScratch", "Mudkip Fainted!")>
    Public Sub BeatingTheRivalShowsTheWin(starter As Integer, move As String, fainted As String)
        intStarter = starter
        dbl6TorchicBaseAttack = 0
        dbl6TreeckoBaseAttack = 0
        dbl6MudkipBaseAttack = 0
        Run(Sub()
                Battle("frmRival", move)
                Assert.Equal({"frmWin"}, Showing())
                Assert.Equal(0, Forms.frmRival.prgRival.Value)
                Assert.True(Forms.frmRival.prgStarter.Value > 0)
            End Sub)
        Assert.Single(Boxes, fainted)
    End Sub

    <Fact>
    Public Sub FaintingToTheRivalShowsGameOver()
        intStarter = 3
        dbl6MudkipBaseAttack = 100
        Run(Sub()
                Battle("frmRival", "btnScratch")
                Assert.Equal({"frmGameOver"}, Showing())
            End Sub)
        Assert.Equal({"Tochic Used Scratch!", "Mudkip Used Tackle!", "Torchic Fainted!"}, Boxes)
    End Sub
End Class
