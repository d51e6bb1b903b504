Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit
Imports O = WindowsApplication1.Form1.obsazeni

'Each test opens Form1 as the program does (Load starts a game) and drives it through its own
'handlers; the timers never tick by themselves here, so each tick is one call to a handler.
Public Class Form1Tests

    ''' <summary>
    ''' Looks up a non-public instance field of Form1 by name, so the tests can read or set the
    ''' game's private state.
    ''' </summary>
    Private Shared Function Field(ByVal f As Form1, ByVal name As String) As FieldInfo
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    ''' <summary>
    ''' Returns the board array itself, so cells the tests write here change the form's own board.
    ''' Indexes run from 0 to 16, and the outer ring is wall.
    ''' </summary>
    Private Shared Function Pole(ByVal f As Form1) As O(,)
        Return Field(f, "pole").GetValue(f)
    End Function

    Private Shared Function Hrac(ByVal f As Form1) As Form1.XY
        Return Field(f, "hrac").GetValue(f)
    End Function

    ''' <summary>
    ''' The tests use this array from index 1: opponents 1 to 3 on level one and a fourth from level
    ''' two.
    ''' </summary>
    Private Shared Function Protihrac(ByVal f As Form1) As Form1.XY()
        Return Field(f, "protihrac").GetValue(f)
    End Function

    ''' <summary>
    ''' Calls a non-public instance method with the given arguments, so a test can reach the form's
    ''' handlers without a message loop.
    ''' </summary>
    Private Shared Sub Invoke(ByVal f As Form1, ByVal name As String, ByVal ParamArray args() As Object)
        GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    ''' <summary>
    ''' Feeds the key straight to OnKeyDown. A key only sets the player's direction; the move itself
    ''' happens on the next Timer1 tick.
    ''' </summary>
    Private Shared Sub Key(ByVal f As Form1, ByVal k As Keys)
        Invoke(f, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ''' <summary>
    ''' One Timer1 tick, passing the timer as sender as a real tick would. In these tests Timer1
    ''' moves the player and Timer2 moves the opponents.
    ''' </summary>
    Private Shared Sub Tick1(ByVal f As Form1)
        Invoke(f, "Timer1_Tick", f.Timer1, EventArgs.Empty)
    End Sub

    Private Shared Sub Tick2(ByVal f As Form1)
        Invoke(f, "Timer2_Tick", f.Timer2, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Show raises Load, which starts the game at level one.
    ''' </summary>
    Private Shared Function Started() As Form1
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Counts cells in any of the given states. For example, Count(f, O.bod, O.protihracBod) counts
    ''' dots, including those with an opponent on them.
    ''' </summary>
    Private Shared Function Count(ByVal f As Form1, ByVal ParamArray what() As O) As Integer
        Dim n = 0
        For Each c As O In Pole(f)
            If Array.IndexOf(what, c) >= 0 Then n += 1
        Next
        Return n
    End Function

    'Empties the interior and puts the opponents at the given cells, each with its direction.
    Private Shared Sub Layout(ByVal f As Form1, ByVal ParamArray opponents() As Integer)
        ' Only the interior from 1 to 15 is cleared, so the wall ring stays in place.
        Dim p = Pole(f)
        For x = 1 To 15
            For y = 1 To 15
                p(x, y) = O.volno
            Next
        Next
        ' Marks the player's starting cell on the board; the player's stored position is not
        ' changed here.
        p(1, 15) = O.hrac
        Dim smer() As Form1.smerHrace = Field(f, "pohybProtihrace").GetValue(f)
        ' The arguments come in triples of x, y and direction, and triple i sets opponent i + 1.
        ' Opponents that are not listed keep their coordinates, but their cells are now empty.
        For i = 0 To opponents.Length \ 3 - 1
            Protihrac(f)(i + 1).X = opponents(3 * i)
            Protihrac(f)(i + 1).Y = opponents(3 * i + 1)
            smer(i + 1) = opponents(3 * i + 2)
            p(opponents(3 * i), opponents(3 * i + 1)) = O.protihracVolno
        Next
    End Sub

    Private Shared Sub AssertLevelOneBoard(ByVal f As Form1)
        Assert.Equal("Level: 1", f.Label1.Text)
        Assert.Equal("Skóre: 0", f.Label2.Text)
        Assert.True(f.Timer1.Enabled And f.Timer2.Enabled)
        Dim p = Pole(f)
        For c = 0 To 16
            Assert.True(p(c, 0) = O.zed And p(0, c) = O.zed And p(c, 16) = O.zed And p(16, c) = O.zed)
        Next
        ' The ring has 4 × 16 = 64 wall cells, and there are 40 inner walls.
        Assert.Equal(4 * 16 + 40, Count(f, O.zed))
        ' 15 × 15 = 225 interior cells, minus 40 walls, minus the player's cell, leaves 184 dots.
        Assert.Equal(184, Count(f, O.bod, O.protihracBod))
        ' Three opponents on level one, whether or not each one stands on a dot.
        Assert.Equal(3, Count(f, O.protihracBod, O.protihracVolno))
        For i = 1 To 3
            Assert.InRange(Protihrac(f)(i).Y, 1, 10)
        Next
        Assert.Equal(1, Hrac(f).X)
        Assert.Equal(15, Hrac(f).Y)
        Assert.Equal(O.hrac, p(1, 15))
    End Sub

    'A lost or won game is stopped, and Space does not start it again.
    Private Shared Sub AssertStaysStoppedAfterSpace(ByVal f As Form1)
        Assert.False(f.Timer1.Enabled Or f.Timer2.Enabled)
        Key(f, Keys.Space)
        Assert.False(f.Timer1.Enabled Or f.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub StartBuildsLevelOneBoard()
        Using f = Started()
            AssertLevelOneBoard(f)
            Assert.Equal("Obtížnost: začátečník", f.Label3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PlayerMovesEatsDotsAndStopsAtWalls()
        Using f = Started()
            Layout(f)
            Dim p = Pole(f)
            ' Trace: Right and a tick moves the player to (2,15) and eats the dot for a score of
            ' 1. The next tick keeps the same direction and is stopped by the wall at (3,15). Up
            ' then moves to (2,14), where there is no dot.
            p(2, 15) = O.bod
            p(3, 15) = O.zed
            Key(f, Keys.Right)
            Tick1(f)
            Assert.Equal(2, Hrac(f).X)
            Assert.Equal(O.volno, p(1, 15))
            Assert.Equal("Skóre: 1", f.Label2.Text)
            Tick1(f)
            Assert.Equal(2, Hrac(f).X)
            Key(f, Keys.Up)
            Tick1(f)
            Assert.Equal(14, Hrac(f).Y)
            Assert.Equal("Skóre: 1", f.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpponentsMoveAndAreBlockedByWallsAndEachOther()
        Using f = Started()
            ' Opponent 1 at (5,5) goes right into a free cell. Opponent 2 at (10,5) faces the wall
            ' placed at (10,4). Opponent 3 at (10,6) faces opponent 2, which stays where it is, so
            ' neither one moves.
            Layout(f, 5, 5, Form1.smerHrace.vpravo, 10, 5, Form1.smerHrace.nahoru, 10, 6, Form1.smerHrace.nahoru)
            Dim p = Pole(f)
            ' The cell is marked as an opponent on a dot, so leaving it must put the dot back.
            p(5, 5) = O.protihracBod
            p(10, 4) = O.zed
            Tick2(f)
            Assert.Equal(6, Protihrac(f)(1).X)
            Assert.Equal(O.bod, p(5, 5))
            Assert.Equal(O.protihracVolno, p(6, 5))
            Assert.Equal(5, Protihrac(f)(2).Y)
            Assert.Equal(6, Protihrac(f)(3).Y)
        End Using
    End Sub

    <Fact>
    Public Sub CollisionEitherWayEndsTheGame()
        Using f = Started()
            ' First case: an opponent stands next to the player and one player tick ends the game.
            ' Second case: an opponent above the player steps down onto it during an opponent
            ' tick.
            Layout(f, 2, 15, Form1.smerHrace.vpravo)
            Tick1(f)
            Assert.False(f.Timer1.Enabled Or f.Timer2.Enabled)
        End Using
        Using f = Started()
            Layout(f, 1, 14, Form1.smerHrace.dolu)
            Tick2(f)
            AssertStaysStoppedAfterSpace(f)
        End Using
    End Sub

    <Fact>
    Public Sub LastDotOfALevelBuildsTheNextAndLevelFiveWins()
        Using f = Started()
            ' The level ends on the score, not on an empty board. 183 plus the dot at (2,15) gives
            ' 184 = 1 × 184, even though other dots remain.
            Field(f, "score").SetValue(f, 183)
            Pole(f)(2, 15) = O.bod
            Tick1(f)
            Assert.Equal("Level: 2", f.Label1.Text)
            Assert.Equal("Skóre: 184", f.Label2.Text)
            Assert.Equal(4, Count(f, O.protihracBod, O.protihracVolno))
            Assert.True(f.Timer1.Enabled And f.Timer2.Enabled)
            Field(f, "level").SetValue(f, 5)
            ' On level 5 the score 919 becomes 920 = 5 × 184 when the dot is eaten, and the game
            ' is won and stopped.
            Field(f, "score").SetValue(f, 5 * 184 - 1)
            Pole(f)(2, 15) = O.bod
            Tick1(f)
            AssertStaysStoppedAfterSpace(f)
        End Using
    End Sub

    <Fact>
    Public Sub SpaceAndMenuItemsPauseAndResume()
        Using f = Started()
            ' The second way clicks Pauza while it is enabled and Pokračovat otherwise, so calling
            ' it twice pauses and then resumes, just as two presses of Space do.
            For Each pauseThenResume As Action In {
                    Sub() Key(f, Keys.Space),
                    Sub() If f.PauzaToolStripMenuItem.Enabled Then f.PauzaToolStripMenuItem.PerformClick() Else f.PokračovatToolStripMenuItem.PerformClick()}
                pauseThenResume()
                Assert.False(f.Timer1.Enabled Or f.Timer2.Enabled)
                Assert.False(f.PauzaToolStripMenuItem.Enabled)
                Assert.True(f.PokračovatToolStripMenuItem.Enabled)
                pauseThenResume()
                Assert.True(f.Timer1.Enabled And f.Timer2.Enabled)
                Assert.True(f.PauzaToolStripMenuItem.Enabled)
                Assert.False(f.PokračovatToolStripMenuItem.Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub NewGameFromMenuOrF2StartsAtLevelOne()
        Using f = Started()
            ' F2 arrives as a WM_KEYDOWN message (&H100) through PreProcessMessage rather than
            ' through OnKeyDown.
            For Each newGame As Action In {
                    Sub() f.NováHraToolStripMenuItem.PerformClick(),
                    Sub() f.PreProcessMessage(Message.Create(f.Handle, &H100, New IntPtr(Keys.F2), IntPtr.Zero))}
                ' The game is moved away from a fresh start by setting level 2, a near-full score
                ' and an empty board and then running a tick. A new game must undo all of this.
                Field(f, "level").SetValue(f, 2)
                Field(f, "score").SetValue(f, 183)
                Layout(f)
                Tick1(f)
                newGame()
                AssertLevelOneBoard(f)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DifficultySetsOpponentSpeedOnly()
        Using f = Started()
            ' Each level of difficulty sets only the Timer2 interval and the label, while Timer1
            ' stays at 300. Začátečník comes last, so the default of 600 is restored.
            For Each c In {Tuple.Create(f.PokročilýToolStripMenuItem, 300, "Obtížnost: pokročilý"),
                           Tuple.Create(f.ExpertToolStripMenuItem, 150, "Obtížnost: expert"),
                           Tuple.Create(f.ZačátečníkToolStripMenuItem, 600, "Obtížnost: začátečník")}
                c.Item1.PerformClick()
                Assert.Equal(c.Item2, f.Timer2.Interval)
                Assert.Equal(c.Item3, f.Label3.Text)
                Assert.Equal(300, f.Timer1.Interval)
            Next
        End Using
    End Sub
End Class
