Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the game's forms on one thread with a message loop, as the program does, and answers
''' each MessageBox as soon as it opens, keeping its text in Boxes.
''' </summary>
Friend Module Harness
    Public ReadOnly Screens As String() = {"frmStarter", "frmZigzagoon", "frmWurmple", "frmBossWurmple", "frmRival", "frmGameOver", "frmWin"}
    Public Boxes As New List(Of String)
    Public Answer As DialogResult
    Public Dice As Rolls
    Private Host As Control
    Private WithEvents Clock As Windows.Forms.Timer
    Private ReadOnly Initial As New Dictionary(Of FieldInfo, Object)

    ''' <summary>The program's default form instances, as its own forms reach them.</summary>
    Public ReadOnly Property Forms As Pokemon_Battle_Simulator.My.MyProject.MyForms
        Get
            Return Pokemon_Battle_Simulator.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Closes every form and puts the module back to its starting values, with no boss and no burn,
    ''' and with every foe picking its first move (Tackle, Pound or Scratch).
    ''' </summary>
    Public Sub Fresh()
        Run(Sub()
                For Each name In Screens
                    CallByName(Forms, name, CallType.Set, New Object() {Nothing})
                Next
            End Sub)
        For Each field In Initial
            field.Key.SetValue(Nothing, field.Value)
        Next
        Dice = New Rolls With {.Move = 1}
        RNG = Dice
        intBoss = 1
        intBurnRate = 0
        Boxes.Clear()
        Answer = DialogResult.Yes
    End Sub

    ''' <summary>Runs the work on the forms' thread and rethrows what it throws.</summary>
    Public Sub Run(work As Action)
        If Host Is Nothing Then StartThread()
        Dim failure As ExceptionDispatchInfo = Nothing
        Host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              work()
                                          Catch ex As Exception
                                              failure = ExceptionDispatchInfo.Capture(ex)
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The names of the visible forms.</summary>
    Public Function Showing() As String()
        Return Screens.Where(Function(name) Screen(name).Visible).ToArray()
    End Function

    ''' <summary>The default instance of the named form.</summary>
    Public Function Screen(name As String) As Form
        Return CType(CallByName(Forms, name, CallType.Get), Form)
    End Function

    ''' <summary>
    ''' Opens the named battle, clears the boxes its Load showed, then presses the named move
    ''' the given number of times, or until the battle ends when times is 0.
    ''' </summary>
    Public Function Battle(name As String, move As String, Optional times As Integer = 0) As Form
        Dim form = Screen(name)
        form.Show()
        Boxes.Clear()
        Dim button = CType(form.Controls.Find(move, True).Single(), Button)
        For turn = 1 To If(times = 0, 40, times)
            If Not form.Visible Then Exit For
            button.PerformClick()
        Next
        Return form
    End Function

    Private Sub StartThread()
        Dim ready As New ManualResetEvent(False)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim loopThread As New Thread(Sub()
                                         Try
                                             ' Mono's GDI+ opens and closes its own X connection when it starts. Were that the
                                             ' server's only client, Xvfb would reset and could cut the forms' connection opened
                                             ' just after it; so the forms' X driver connects first and stays connected.
                                             RuntimeHelpers.RunClassConstructor(GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").TypeHandle)
                                             Dim started = New Control()
                                             Dim handle = started.Handle
                                             Clock = New Windows.Forms.Timer With {.Interval = 10}
                                             Clock.Start()
                                             Host = started
                                         Catch ex As Exception
                                             failure = ExceptionDispatchInfo.Capture(ex)
                                         End Try
                                         ready.Set()
                                         If Host IsNot Nothing Then Application.Run()
                                     End Sub)
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.IsBackground = True
        loopThread.Start()
        ready.WaitOne()
        If failure IsNot Nothing Then failure.Throw()
        For Each field In GetType(Module1).GetFields(BindingFlags.Public Or BindingFlags.Static)
            Initial(field) = field.GetValue(Nothing)
        Next
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        Const Hidden = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each box In Application.OpenForms.OfType(Of Form)().ToList()
            If box.GetType().Name <> "MessageBoxForm" OrElse box.DialogResult <> DialogResult.None Then Continue For
            Boxes.Add(CStr(box.GetType().GetField("msgbox_text", Hidden).GetValue(box)))
            Dim yesNo = CType(box.GetType().GetField("msgbox_buttons", Hidden).GetValue(box), MessageBoxButtons) = MessageBoxButtons.YesNo
            box.DialogResult = If(yesNo, Answer, DialogResult.OK)
        Next
    End Sub
End Module

''' <summary>
''' A Random for the game's RNG: Next gives the lowest accuracy, 85, for the 85 to 100 rolls and
''' Move for every choice of move.
''' </summary>
Friend Class Rolls
    Inherits Random
    Public Move As Integer

    Public Overrides Function [Next](minValue As Integer, maxValue As Integer) As Integer
        Return If(minValue = 85, 85, Move)
    End Function
End Class
