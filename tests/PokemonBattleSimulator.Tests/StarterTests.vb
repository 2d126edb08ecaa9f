Imports System.Reflection

''' <summary>Picking a starter in frmStarter.</summary>
Public Class StarterTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so Fresh gives each one closed forms, a Yes answer
    ''' to every question box, and the module's starting values.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    <Theory>
    <InlineData("picTreecko", 1, "btnPound", "You want Treecko?", "Wild Zigzagoon Appeared! Go Treecko!")>
    <InlineData("picMudkip", 2, "btnTackle", "You want Mudkip?", "Wild Zigzagoon Appeared! Go Mudkip!")>
    <InlineData("picTorchic", 3, "btnScratch", "You want Torchic?", "Wild Zigzagoon Appeared! Go Torchic!")>
    Public Sub YesOpensTheZigzagoonBattleWithThatStarter(picture As String, starter As Integer, move As String, question As String, greeting As String)
        Run(Sub()
                Forms.frmStarter.Show()
                Pick(picture)
                Assert.Equal(starter, intStarter)
                Assert.Equal({"frmZigzagoon"}, Showing())
                Assert.True(Forms.frmZigzagoon.Controls.Find(move, True).Single().Visible)
            End Sub)
        Assert.Equal({question, greeting}, Boxes)
    End Sub

    <Fact>
    Public Sub NoKeepsThePickerOpenAndClearsTheChoice()
        ' Starting from 2 shows that No puts the choice back to 0 rather than leaving it as it
        ' was.
        intStarter = 2
        Answer = DialogResult.No
        Run(Sub()
                Forms.frmStarter.Show()
                Pick("picTorchic")
                Assert.Equal(0, intStarter)
                Assert.Equal({"frmStarter"}, Showing())
            End Sub)
        Assert.Equal({"You want Torchic?"}, Boxes)
    End Sub

    Private Sub Pick(name As String)
        Dim picture = Forms.frmStarter.Controls(name)
        ' PictureBox has no PerformClick, so the protected OnClick is invoked through reflection
        ' to raise the picture's Click event, as a mouse click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(picture, {EventArgs.Empty})
    End Sub
End Class
