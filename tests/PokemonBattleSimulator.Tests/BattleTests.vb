''' <summary>
''' Each battle played out from its form's own Show() and move buttons: a win leads on to the next
''' form, a faint to frmGameOver. The foe's attack is set to 0 (a 2 HP hit) for a win and to 100
''' (a one-hit faint) for a loss; every foe picks its first move.
''' </summary>
Public Class BattleTests
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>Zigzagoon answers every turn but the one it faints in, where it moves second to Treecko.</summary>
    <Theory>
    <InlineData(1, "btnPound", 1, "frmWurmple", 4)>
    <InlineData(2, "btnTackle", 3, "frmBossWurmple", 3)>
    <InlineData(3, "btnScratch", 2, "frmWurmple", 4)>
    Public Sub BeatingZigzagoonLeadsToWurmpleOrTheBoss(starter As Integer, move As String, boss As Integer, nextBattle As String, tackles As Integer)
        intStarter = starter
        intBoss = boss
        dbl5ZigzagoonBaseAttack = 0
        Run(Sub()
                Battle("frmZigzagoon", move)
                Assert.Equal({nextBattle}, Showing())
                Assert.Equal(0, Forms.frmZigzagoon.prgZigzagoonHP.Value)
            End Sub)
        Assert.Equal(tackles, Boxes.Where(Function(text) text = "Zigzagoon Used Tackle!").Count())
        Assert.Single(Boxes, "Zigzagoon Fainted!")
    End Sub

    ''' <summary>A starter that faints before its move does not make it.</summary>
    <Theory>
    <InlineData(1, "btnPound", "Treecko Used Pound!|Zigzagoon Used Tackle!|Treecko Fainted!")>
    <InlineData(2, "btnTackle", "Zigzagoon Used Tackle!|Mudkip Fainted!")>
    <InlineData(3, "btnScratch", "Zigzagoon Used Tackle!|Torchic Fainted!")>
    Public Sub FaintingToZigzagoonShowsGameOver(starter As Integer, move As String, boxesShown As String)
        intStarter = starter
        dbl5ZigzagoonBaseAttack = 100
        Run(Sub()
                Battle("frmZigzagoon", move)
                Assert.Equal({"frmGameOver"}, Showing())
            End Sub)
        Assert.Equal(boxesShown.Split("|"c), Boxes)
    End Sub

    ''' <summary>The fainted Wurmple does not move again: the rival's greeting is the last box.</summary>
    <Theory>
    <InlineData(1, "btnPound", "Treecko")>
    <InlineData(2, "btnWaterGun", "Mudkip")>
    <InlineData(3, "btnScratch", "Torchic")>
    Public Sub BeatingWurmpleLeadsToTheRival(starter As Integer, move As String, name As String)
        intStarter = starter
        dbl3WurmpleBaseAttack = 0
        Run(Sub()
                Battle("frmWurmple", move)
                Assert.Equal({"frmRival"}, Showing())
            End Sub)
        Assert.Contains("Wurmple Fainted!", Boxes)
        Assert.Equal("Rival Wants to Battle! Go " & name & "!", Boxes.Last())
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
        Assert.Equal({"Wurmple Fainted!", "Torchic Leveled Up To Level 7!", "Rival Wants to Battle! Go Torchic!"}, Boxes.Skip(Boxes.Count - 3))
    End Sub

    ''' <summary>The fainted foe ends the turn; the player's bar is left whole.</summary>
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
        Assert.Equal(fainted, Boxes.Last())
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
