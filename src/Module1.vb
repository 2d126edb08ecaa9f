''' <summary>
''' State shared by every form: the random source, the chosen starter, the stat-move counters and
''' each Pokémon's stats at its level, floor(2 × base stat × level / 100) + 5.
''' </summary>
Module Module1
    ' RNG comes first, since intBoss and intBurnRate below are drawn from it.
    Public RNG As New Random
    Public intStarter As Integer
    Public intGrowlUsedGoon As Integer
    Public intGrowlUsedYou As Integer
    Public intLeerUsed As Integer
    Public intSSUsedWorm As Integer
    Public Ember(2) As Image
    ' One run in three meets the boss Wurmple.
    Public intBoss As Integer = RNG.Next(1, 4)
    ' Ember burns only when this is 1: one chance in ten.
    Public intBurnRate As Integer = RNG.Next(1, 11)

    Public dbl3WurmpleBaseAttack As Double = 7
    Public dbl3WurmpleBaseDefense As Double = 7
    Public dbl3WurmpleBaseSpecialDefense As Double = 6

    Public dbl5TreeckoBaseAttack As Double = 9
    Public dbl5TreeckoBaseDefense As Double = 8
    Public dbl5MudkipBaseAttack As Double = 12
    Public dbl5MudkipBaseDefense As Double = 10
    Public dbl5TorchicBaseAttack As Double = 11
    Public dbl5TorchicBaseDefense As Double = 9
    Public dbl5ZigzagoonBaseAttack As Double = 8
    Public dbl5ZigzagoonBaseDefense As Double = 9

    Public dbl6TreeckoBaseAttack As Double = 10
    Public dbl6TreeckoBaseDefense As Double = 9
    Public dbl6TreeckoBaseSpecialAttack As Double = 12
    Public dbl6TreeckoBaseSpecialDefense As Double = 11
    Public dbl6MudkipBaseAttack As Double = 13
    Public dbl6MudkipBaseDefense As Double = 11
    Public dbl6MudkipBaseSpecialAttack As Double = 11
    Public dbl6MudkipBaseSpecialDefense As Double = 11
    Public dbl6TorchicBaseAttack As Double = 12
    Public dbl6TorchicBaseDefense As Double = 9
    Public dbl6TorchicBaseSpecialAttack As Double = 13
    Public dbl6TorchicBaseSpecialDefense As Double = 11
    Public dbl6WurmpleBaseAttack As Double = 10
    Public dbl6WurmpleBaseDefense As Double = 9
    Public dbl6WurmpleBaseSpecialDefense As Double = 8

    Public dbl7TreeckoBaseAttack As Double = 11
    Public dbl7TreeckoBaseDefense As Double = 9
    Public dbl7TreeckoBaseSpecialAttack As Double = 14
    Public dbl7TreeckoBaseSpecialDefense As Double = 12
    Public dbl7MudkipBaseAttack As Double = 14
    Public dbl7MudkipBaseDefense As Double = 12
    Public dbl7MudkipBaseSpecialAttack As Double = 12
    Public dbl7MudkipBaseSpecialDefense As Double = 12
    Public dbl7TorchicBaseAttack As Double = 13
    Public dbl7TorchicBaseDefense As Double = 10
    Public dbl7TorchicBaseSpecialAttack As Double = 14
    Public dbl7TorchicBaseSpecialDefense As Double = 12
End Module
