Imports Agony.ModSetUpVars
Imports Agony.ModPublicFunctions
Imports V = Agony.ModSetUpVars.ValueForPlaying
Imports S = Agony.ModSetUpVars.Suits

''' <summary>
''' Plays out hands on a prepared table and checks the game rules through the shared state in
''' ModSetUpVars and through the labels and dialogs the player sees. Most tests call SetHands to fix
''' who holds what on South's turn, click a card, then inspect Cards positions, Points and the Seen
''' log.
''' </summary>
Public Class PlayTests
    Inherits TableTest

    ' On each test's table the discard is the Five of Hearts, and each computer seat can follow it.
    Private ReadOnly FiveOfHearts As Integer = CardOf(V.Five, S.Hearts)
    ''' <summary>
    ''' Each computer hand holds a Heart that follows the Five of Hearts, so each seat has a legal
    ''' card when its turn comes.
    ''' </summary>
    Private ReadOnly West As Integer() = {CardOf(V.Three, S.Hearts), CardOf(V.Two, S.Spades)}
    Private ReadOnly North As Integer() = {CardOf(V.Four, S.Hearts), CardOf(V.Two, S.Clubs)}
    Private ReadOnly East As Integer() = {CardOf(V.Ten, S.Hearts), CardOf(V.Two, S.Diamonds)}

    ''' <summary>
    ''' Counts the cards at a position over indices 1 to 52, so slot 0, the card back, is never
    ''' counted.
    ''' </summary>
    Private Function Count(ByVal Where As Players) As Integer
        Return Enumerable.Range(1, 52).Count(Function(I) Cards(I).Position = Where)
    End Function

    <Test>
    Public Sub NewGameDealsSevenEachAndTurnsUpADiscard()
        Dim Dealt As Integer() = Nothing
        ' Takes a snapshot the first time the turned-up discard lies in the pile, and only then,
        ' so later plays cannot change the counts.
        OnTick = Sub()
                     If Dealt Is Nothing AndAlso DiscardCard > 0 AndAlso Cards(DiscardCard).Position = Players.InDiscard Then
                         Dealt = {Count(Players.TheDeck), Count(Players.South), Count(Players.West), Count(Players.North), Count(Players.East), Count(Players.InDiscard)}
                     End If
                 End Sub
        Game.NewGameToolStripMenuItem1.PerformClick()
        ' 23 in the stock, 7 for each of the four seats and 1 turned up, which makes 23 + 28 + 1 =
        ' 52.
        Assert.That(Dealt, Iz.EqualTo({23, 7, 7, 7, 7, 1}))
        Assert.That(CurrentPlayer, Iz.EqualTo(Players.South))
        Assert.That(TheCards(DiscardCard).Image, Iz.SameAs(Cards(DiscardCard).CardImage))
        Assert.That(Game.LblDeck.Text, Iz.EqualTo("Stock: " & Count(Players.TheDeck)))
        ' The info label must end above the top of South's highest card so it never covers the
        ' hand.
        Assert.That(Game.LblInfo.Bottom, Iz.AtMost(Enumerable.Range(1, 52).Where(Function(I) Cards(I).Position = Players.South).Min(Function(I) TheCards(I).Top)))
    End Sub

    <Test>
    Public Sub SouthPlaysALegalCardAndTheSeatsPlayRoundInOrder()
        Dim Six As Integer = CardOf(V.Six, S.Hearts), Jack As Integer = CardOf(V.Jack, S.Clubs)
        SetHands(FiveOfHearts, {Six, Jack, CardOf(V.King, S.Spades)}, West, North, East)
        ' The Jack of Clubs matches neither the suit (Hearts) nor the value (Five) of the discard,
        ' so it must be refused and stay in South's hand.
        ClickCard(Jack)
        Assert.That(Game.LblInfo.Text, Iz.EqualTo(Settings.PName & " you cannot play that card."))
        Assert.That(Cards(Jack).Position, Iz.EqualTo(Players.South))

        ' The Six of Hearts follows suit, so it goes to the pile and the three computer seats then
        ' play their Hearts.
        ClickCard(Six)
        Assert.That(Cards(Six).Position, Iz.EqualTo(Players.InDiscard))
        Assert.That({Game.LblPlayedWest.Text, Game.LblPlayedNorth.Text, Game.LblPlayedEast.Text}, Iz.EqualTo({"Played Three of Hearts", "Played Four of Hearts", "Played Ten of Hearts"}))
        ' IndexOf returns -1 for a line that never appeared, so Ordered together with
        ' GreaterThanOrEqualTo(0) proves each seat announced its turn, in the order West, North,
        ' East.
        Dim Order As Integer() = {Settings.Wname, Settings.NName, Settings.Ename}.Select(Function(Name) Seen.IndexOf(Name & " is now playing")).ToArray()
        Assert.That(Order, Iz.Ordered.And.All.GreaterThanOrEqualTo(0))
        Assert.That(CurrentPlayer, Iz.EqualTo(Players.South))
        ' After the round the turn is back with South, and South is offered the Take Card button.
        Assert.That(Game.CmdPass.Visible And Game.CmdPass.Text = "Take Card")
    End Sub

    <Test>
    Public Sub TakeCardDrawsFromTheStockAndSendPassesTheTurn()
        Dim Queen As Integer = CardOf(V.Queen, S.Clubs)
        ' Only the Queen of Clubs is in the stock, and every other card nobody holds lies in the
        ' discard pile, so NumCardsLeft starts at 1.
        SetHands(FiveOfHearts, {CardOf(V.Jack, S.Clubs), CardOf(V.King, S.Spades)}, West, North, East, {Queen})
        ' SetHands does not show CmdPass, so the test shows it before clicking.
        Game.CmdPass.Visible = True
        Game.CmdPass.PerformClick()
        Assert.That(Cards(Queen).Position, Iz.EqualTo(Players.South))
        Assert.That(NumCardsLeft, Iz.EqualTo(0))
        Assert.That(Game.LblDeck.Text, Iz.EqualTo("Stock: 0"))
        Assert.That(Game.CmdSend.Visible)

        ' Send hands the turn on: West plays its Three of Hearts and the round comes back to
        ' South.
        Game.CmdSend.PerformClick()
        Assert.That(Game.LblPlayedWest.Text, Iz.EqualTo("Played Three of Hearts"))
        Assert.That(CurrentPlayer, Iz.EqualTo(Players.South))
    End Sub

    <Test>
    Public Sub ASevenIsAnsweredWithASevenOrTwoCardsEach()
        Dim WestSeven As Integer = CardOf(V.Seven, S.Clubs)
        ' West holds a Seven to answer South's Seven, and North holds none.
        SetHands(FiveOfHearts, {CardOf(V.Seven, S.Hearts), CardOf(V.King, S.Spades)}, {WestSeven, CardOf(V.Three, S.Diamonds)}, North, East)
        ClickCard(CardOf(V.Seven, S.Hearts))
        Assert.That(Cards(WestSeven).Position, Iz.EqualTo(Players.InDiscard))
        Assert.That(Seen, Has.Member(Settings.Wname & " Plays 7 on 7."))
        ' With two Sevens on the pile, North has no Seven to play and draws 2 × 2 = 4 cards.
        Assert.That(Seen, Has.Member(Settings.NName & " drawing 4 cards."))
    End Sub

    <Test>
    Public Sub AnEightSkipsTheNextSeat()
        ' An eight turned up at the deal skips the seat after the dealer: the deal's discard is swapped for its suit's eight.
        Dim Labels As Label() = {Game.LblPlayedSouth, Game.LblPlayedWest, Game.LblPlayedNorth, Game.LblPlayedEast}
        Dim Turned As Boolean, Missed As Label = Nothing, NextUp As Players
        OnTick = Sub()
                     ' Runs once: it swaps the turned-up card with the Eight of its suit, so the
                     ' Eight becomes the discard and the old discard takes the Eight's place,
                     ' keeping all 52 cards placed.
                     If Not Turned AndAlso DiscardCard > 0 AndAlso Cards(DiscardCard).Position = Players.InDiscard Then
                         Dim Eight As Integer = CardOf(V.Eight, Cards(DiscardCard).TheSuit)
                         Cards(DiscardCard).Position = Cards(Eight).Position
                         Cards(Eight).Position = Players.InDiscard
                         DiscardCard = Eight
                         Turned = True
                     End If
                     ' Records the first seat label that reads Missed turn, and who was to play at
                     ' that tick.
                     If Missed Is Nothing Then Missed = Labels.FirstOrDefault(Function(L) L.Text = "Missed turn") : NextUp = CurrentPlayer
                 End Sub
        Game.NewGameToolStripMenuItem1.PerformClick()
        ' Runs the handler once more after the click returns, in case no tick fired after the
        ' label changed.
        OnTick()
        ' Labels runs from index 0 for South to 3 for East, so the label of the seat after the
        ' dealer is Labels(Dealer Mod 4); with East (4) dealing that is 4 Mod 4 = 0, South.
        Assert.That(Missed, Iz.SameAs(Labels(Dealer Mod 4)))
        ' Play passes to the seat two after the dealer; with West (2) dealing, (2 + 1) Mod 4 + 1 =
        ' 4, East, because North was skipped.
        Assert.That(NextUp, Iz.EqualTo(CType((Dealer + 1) Mod 4 + 1, Players)))

        SetHands(FiveOfHearts, {CardOf(V.Eight, S.Hearts), CardOf(V.King, S.Spades)}, West, North, East)
        ClickCard(CardOf(V.Eight, S.Hearts))
        ' West misses its turn and keeps its Three of Hearts, and North plays next.
        Assert.That(Game.LblPlayedWest.Text, Iz.EqualTo(" Missed turn"))
        Assert.That(Cards(West(0)).Position, Iz.EqualTo(Players.West))
        Assert.That(Game.LblPlayedNorth.Text, Iz.EqualTo("Played Four of Hearts"))
    End Sub

    <Test>
    Public Sub ANineGivesTheSameSeatAnotherTurn()
        SetHands(FiveOfHearts, {CardOf(V.Nine, S.Hearts), CardOf(V.King, S.Spades)}, West, North, East)
        ' The Nine gives South another turn, so West keeps its card and South is offered Take a
        ' Card.
        ClickCard(CardOf(V.Nine, S.Hearts))
        Assert.That(Seen, Has.Member(Settings.PName & " 9 played - playing again"))
        Assert.That(Cards(West(0)).Position, Iz.EqualTo(Players.West))
        Assert.That(CurrentPlayer, Iz.EqualTo(Players.South))
        Assert.That(Game.CmdPass.Text, Iz.EqualTo("Take a Card"))
    End Sub

    <Test>
    Public Sub AComputerAceNamesItsLargestSuit()
        ' West has no Heart and no Six but holds an Ace, so it plays the Ace and names Spades, the
        ' suit it holds three of.
        SetHands(FiveOfHearts, {CardOf(V.Six, S.Hearts), CardOf(V.King, S.Spades)},
                 {CardOf(V.Ace, S.Diamonds), CardOf(V.Two, S.Spades), CardOf(V.Three, S.Spades), CardOf(V.Four, S.Spades)},
                 {CardOf(V.Five, S.Spades), CardOf(V.Two, S.Clubs)}, {CardOf(V.Ten, S.Spades), CardOf(V.Two, S.Diamonds)})
        ClickCard(CardOf(V.Six, S.Hearts))
        Dim Chosen As Integer = Seen.IndexOf(Settings.Wname & " has chosen suit")
        ' The Spades suit line must appear at or before West's chosen-suit message, and InRange(0,
        ' ...) also requires that it appeared at all.
        Assert.That(Seen.IndexOf("Current suit:- Spades"), Iz.InRange(0, Chosen))
        ' North then follows the named suit with the Five of Spades.
        Assert.That(Game.LblPlayedNorth.Text, Iz.EqualTo("Played Five of Spades"))
    End Sub

    <Test>
    Public Sub ASouthAceOpensTheSuitPanelAndOKSetsTheSuit()
        Dim Ace As Integer = CardOf(V.Ace, S.Clubs)
        SetHands(FiveOfHearts, {Ace, CardOf(V.King, S.Spades)}, {CardOf(V.Three, S.Spades), CardOf(V.Two, S.Hearts)},
                 {CardOf(V.Four, S.Spades), CardOf(V.Two, S.Clubs)}, {CardOf(V.Ten, S.Spades), CardOf(V.Two, S.Diamonds)})
        Dim Named As Suits = Suits.NoSuit, Held As Boolean = True
        OnTick = Sub()
                     If Game.GBSuits.Visible Then
                         ' Held records whether the card still had the mouse capture when the suit
                         ' panel opened, and the test requires it to be released.
                         Held = TheCards(Ace).Capture
                         ' Checking RadioButton4 and pressing OK must set CurrentSuit to Spades,
                         ' which Named captures straight after.
                         Game.RadioButton4.Checked = True
                         Game.BtnOK.PerformClick()
                         Named = CurrentSuit
                     End If
                 End Sub
        ' A real press on the card gives it the mouse capture, and the panel takes no clicks while it holds it.
        TheCards(Ace).Capture = True
        ClickCard(Ace)
        Assert.That(Held, Iz.False)
        Assert.That(Named, Iz.EqualTo(Suits.Spades))
        Assert.That(Game.GBSuits.Visible, Iz.False)
        Assert.That(Cards(Ace).Position, Iz.EqualTo(Players.InDiscard))
        ' West follows the suit South named with the Three of Spades.
        Assert.That(Game.LblPlayedWest.Text, Iz.EqualTo("Played Three of Spades"))
    End Sub

    ' South goes out with the Six of Hearts; West holds 13 points, North 4 and East 12.
    Private Sub SouthGoesOut(ByVal ParamArray Totals As Integer())
        ' Hand points are Min(value, 10): West 3 + 10 = 13, North 4, East 10 + 2 = 12.
        SetHands(FiveOfHearts, {CardOf(V.Six, S.Hearts)}, {CardOf(V.Three, S.Hearts), CardOf(V.King, S.Clubs)}, {CardOf(V.Four, S.Hearts)}, East)
        ' SetHands cleared Points, so the totals are copied into slots 1 to 4 and slot 0 is left
        ' unused.
        Totals.CopyTo(Points, 1)
        ClickCard(CardOf(V.Six, S.Hearts))
    End Sub

    <Test>
    Public Sub TheLastCardEndsTheHandAndAddsThePointsLeftInHand()
        ' From zero totals, each seat scores just the points left in its hand: 0, 13, 4 and 12.
        SouthGoesOut(0, 0, 0, 0)
        Assert.That(Seen, Has.Some.StartsWith("Hand Over.: " & Settings.PName & " you won this hand"))
        Assert.That(Points.Skip(1), Iz.EqualTo({0, 13, 4, 12}))
        Assert.That(GameStarted)
    End Sub

    <Test>
    Public Sub AHundredEndsTheGameAndTheStrictlyLowestWins()
        Dim Won As Integer = Settings.NGWS
        ' The totals become 20, 108, 100 and 107; North reaching 100 ends the game and South wins
        ' with 20, so South's win count goes up by one.
        SouthGoesOut(20, 95, 96, 95)
        Assert.That(Seen, Has.Some.StartsWith("Game Over: " & Settings.PName & " Congratulations"))
        Assert.That(Settings.NGWS, Iz.EqualTo(Won + 1))
        Assert.That(GameStarted, Iz.False)
    End Sub

    <Test>
    Public Sub EqualLowestTotalsDealAnotherRound()
        Dim Won As Integer() = {Settings.NGWS, Settings.NGWW, Settings.NGWN, Settings.NGWE}
        ' The totals become 50, 50, 100 and 107; South and West share the lowest total, so nobody
        ' wins, no win counts change and a new round is dealt.
        SouthGoesOut(50, 37, 96, 95)
        Assert.That(Seen, Has.Some.StartsWith("Game Tied.: Players tied"))
        Assert.That(Points.Skip(1), Iz.EqualTo({50, 50, 100, 107}))
        Assert.That({Settings.NGWS, Settings.NGWW, Settings.NGWN, Settings.NGWE}, Iz.EqualTo(Won))
        Assert.That(GameStarted)
    End Sub

    <Test>
    Public Sub AnEmptyStockIsRefilledFromTheDiscardsButTheTopOne()
        ' The empty stock array leaves every card nobody holds in the discard pile, so taking a
        ' card forces the refill.
        SetHands(FiveOfHearts, {CardOf(V.Jack, S.Clubs), CardOf(V.King, S.Spades)}, West, North, East, {})
        Dim Top As Point = TheCards(FiveOfHearts).Location
        Game.CmdPass.Visible = True
        Game.CmdPass.PerformClick()
        Assert.That(Seen, Has.Some.StartsWith("Replenishing Deck.: Deck empty"))
        Assert.That(Cards(FiveOfHearts).Position, Iz.EqualTo(Players.InDiscard))
        ' The top discard stays in the pile and in the same place on screen.
        Assert.That(TheCards(FiveOfHearts).Location, Iz.EqualTo(Top))
        ' Eight cards are held, so 44 lie in the pile; all but the top Five go back into the
        ' stock, which gives 43, and South draws one, leaving 42 in the stock and 3 in South's
        ' hand.
        Assert.That(Count(Players.South), Iz.EqualTo(3))
        Assert.That(NumCardsLeft, Iz.EqualTo(Count(Players.TheDeck)).And.EqualTo(42))
    End Sub

    <Test>
    Public Sub NewGameMidGameDealsOnceFromNoPoints()
        SetHands(FiveOfHearts, {CardOf(V.Six, S.Hearts)}, West, North, East)
        ' This replaces the Points array with new totals, which the new game must reset to zero.
        Points = {0, 30, 30, 30, 30}
        Answers.Enqueue({"Yes"})
        Game.NewGameToolStripMenuItem1.PerformClick()
        ' Answering Yes to the mid-game prompt must start exactly one deal.
        Assert.That(Seen.Where(Function(Line) Line.EndsWith(" is dealing the cards")).Count(), Iz.EqualTo(1))
        Assert.That(Points, Iz.All.EqualTo(0))
    End Sub

    <Test>
    Public Sub CanPlayerPlayFollowsSuitOrValueAndOnlyASevenAnswersASeven()
        ' CurrentSuit comes from the discard, so it is Hearts here.
        SetHands(CardOf(V.Seven, S.Hearts), {}, {}, {}, {})
        ' While a Seven is pending, only a Seven may be played: the Two of Hearts follows suit and
        ' the Ace is normally playable, yet both are refused.
        A7Played = True
        Assert.That(CanPlayerPlay(CardOf(V.Seven, S.Clubs)))
        Assert.That(CanPlayerPlay(CardOf(V.Two, S.Hearts)), Iz.False)
        Assert.That(CanPlayerPlay(CardOf(V.Ace, S.Spades)), Iz.False)
        A7Played = False
        ' Without a pending Seven, a card that follows suit or any Ace is playable, but the King
        ' of Clubs matches neither the suit nor the value.
        Assert.That(CanPlayerPlay(CardOf(V.Two, S.Hearts)))
        Assert.That(CanPlayerPlay(CardOf(V.Ace, S.Spades)))
        Assert.That(CanPlayerPlay(CardOf(V.King, S.Clubs)), Iz.False)
    End Sub

    <Test>
    Public Sub AComputerSeatPrefersASevenThenAnAceThenTheSuitThenTheValue()
        Dim Hand As Integer() = {CardOf(V.Seven, S.Clubs), CardOf(V.Ace, S.Spades), CardOf(V.Three, S.Hearts), CardOf(V.Ten, S.Hearts), CardOf(V.Five, S.Diamonds)}
        SetHands(CardOf(V.Seven, S.Hearts), {}, Hand, {}, {})
        CurrentPlayer = Players.West
        ' Choose sets the Five of Hearts and the Hearts suit afresh before each call, so each pick
        ' is made against the same discard.
        Dim Choose As Func(Of Integer) = Function()
                                             DiscardCard = FiveOfHearts
                                             CurrentSuit = Suits.Hearts
                                             Return VPAGOthers(Players.West)
                                         End Function
        ' On the Seven of Hearts, West's Seven of Clubs is picked ahead of its two Hearts.
        Assert.That(VPAGOthers(Players.West), Iz.EqualTo(Hand(0)))
        Assert.That(Choose(), Iz.EqualTo(Hand(1)))
        Cards(Hand(1)).Position = Players.InDiscard
        ' With the Ace gone, West picks the Ten of Hearts rather than the Three.
        Assert.That(Choose(), Iz.EqualTo(Hand(3)))
        Cards(Hand(2)).Position = Players.InDiscard
        Cards(Hand(3)).Position = Players.InDiscard
        ' With both Hearts gone, the Five of Diamonds is picked because it matches the value; with
        ' no card left to match, the result is 0.
        Assert.That(Choose(), Iz.EqualTo(Hand(4)))
        Cards(Hand(4)).Position = Players.InDiscard
        Assert.That(Choose(), Iz.EqualTo(0))
    End Sub

    <Test>
    Public Sub TheBiggestSuitTiesGoInSuitOrder()
        ' West holds two Hearts, two Clubs and one Spade; North holds two Spades and two Hearts;
        ' East holds no cards.
        SetHands(FiveOfHearts, {}, {CardOf(V.Two, S.Hearts), CardOf(V.Three, S.Hearts), CardOf(V.Two, S.Clubs), CardOf(V.Three, S.Clubs), CardOf(V.Four, S.Spades)}, {CardOf(V.Two, S.Spades), CardOf(V.Three, S.Spades), CardOf(V.Four, S.Hearts), CardOf(V.Six, S.Hearts)}, {})
        ' The tied suits resolve in the enum order Diamonds, Clubs, Hearts, Spades: Clubs for
        ' West, Hearts for North, and Diamonds for the empty hand.
        Assert.That(GetBiggestSuit(Players.West), Iz.EqualTo(Suits.Clubs))
        Assert.That(GetBiggestSuit(Players.North), Iz.EqualTo(Suits.Hearts))
        Assert.That(GetBiggestSuit(Players.East), Iz.EqualTo(Suits.Diamonds))
    End Sub
End Class
