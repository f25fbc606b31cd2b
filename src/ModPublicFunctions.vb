''' <summary>
''' Runs turn-by-turn play for a four-seat card game on the Table form, where each player tries to
''' empty their hand. All state is kept in ModSetUpVars: each card's Position (a seat, TheDeck or
''' InDiscard), the top DiscardCard, CurrentSuit, CurrentPlayer, per-seat Points and NCH counts, and
''' the A7Played, A8Played and A9Played flags. PlayCardAG completes every play: GiveCardValues
''' records the card's effects, then either the hand is scored or IncrementTurns picks the next
''' seat. Computer seats act through TakeTurn, which chooses a card with VPAGOthers, draws through
''' Pass or handles sevens in DealwithSevens. TakeTurn then calls back into PlayCardAG or
''' IncrementTurns, so computer turns nest inside one another until South, the seat the user plays,
''' is prompted or the hand ends. When a hand ends, the point values left in hands are added to the
''' scores, and once any seat reaches 100 the strictly lowest total wins and is counted in
''' My.Settings.
''' </summary>
Module ModPublicFunctions

   ''' <summary>
   ''' Writes each seat's Points total out of 100 into its TS points caption and copies the four
   ''' configured names onto the seat labels; ShowScores writes the same score text without touching
   ''' the name labels.
   ''' </summary>
   Sub PrintUnits()
      ' Shows the points for the different players
      With Table
         Table.TSPlayersPoints.Text = My.Settings.PName & " points " & ModSetUpVars.Points(ModSetUpVars.Players.South) & "/" & 100
         Table.TSNorthPoints.Text = My.Settings.NName & " points " & ModSetUpVars.Points(ModSetUpVars.Players.North) & "/" & 100
         Table.TSEastPoints.Text = My.Settings.Ename & " points " & ModSetUpVars.Points(ModSetUpVars.Players.East) & "/" & 100
         Table.TSWestPoints.Text = My.Settings.Wname & " points " & ModSetUpVars.Points(ModSetUpVars.Players.West) & "/" & 100

         .LblSname.Text = My.Settings.PName
         .LblNName.Text = My.Settings.NName
         .LblEName.Text = My.Settings.Ename
         .lblWname.Text = My.Settings.Wname
      End With
   End Sub

   ''' <summary>
   ''' Randomize() with no argument reseeds Rnd from the system timer before the draw.
   ''' </summary>
   Sub GetDealer()
      ' Dealer for the game is determined randomly each game
      Randomize()
      ' Int(Rnd() * 4) + 1 gives 1 to 4, one of the four seats. A value equal to TheDeck is
      ' replaced by West.
      ModSetUpVars.Dealer = Int(Rnd() * 4) + 1
      If ModSetUpVars.Dealer = ModSetUpVars.Players.TheDeck Then ModSetUpVars.Dealer = ModSetUpVars.Players.West
   End Sub

   ''' <summary>
   ''' Shows TheText after the seat's configured name in LblInfo and holds it longer than a normal
   ''' pause: DelayMS is Speed + 500 for the PauseIt call and then goes back to Speed. The text
   ''' follows the name directly, so callers begin it with a space, e.g. West and " is passing."
   ''' shows the West name followed by " is passing.".
   ''' </summary>
   Sub WriteInfo(ByVal Who As ModSetUpVars.Players, ByVal TheText As String)
      ' Stays empty for any Who outside the four seats, such as TheDeck, so the label then shows
      ' only TheText.
      Dim WhoNow As String = ""
      ' Write info to player on top window about something
      ModSetUpVars.DelayMS = My.Settings.Speed + 500
      Select Case Who
         Case ModSetUpVars.Players.West
            WhoNow = My.Settings.Wname
         Case ModSetUpVars.Players.East
            WhoNow = My.Settings.Ename
         Case ModSetUpVars.Players.North
            WhoNow = My.Settings.NName
         Case ModSetUpVars.Players.South
            WhoNow = My.Settings.PName
      End Select
      Table.LblInfo.Text = WhoNow & TheText
      ModSetUpVars.PauseIt()
      ModSetUpVars.DelayMS = My.Settings.Speed
   End Sub

   ''' <summary>
   ''' Returns the index of a random card whose Position is TheDeck but does not change that
   ''' Position, so the caller must move the card. If no card is in TheDeck the loop never ends, so
   ''' a non-empty stock is a precondition.
   ''' </summary>
   Function GetSingleCard() As Integer
      ' Find the next card that can be dealt out - from the deck, skip 0 which is back of the card
      Dim TheCard As Integer = 0
      Dim Found As Boolean = False
      While Found = False
         Randomize()
         Dim tmpCard As Short
         ' Rnd gives a value from 0 up to but not including 1, and assigning the product to a
         ' Short rounds it, giving 0 to 52; e.g. 0.99 * 52 = 51.48 becomes 51.
         tmpCard = Rnd() * 52
         ' Results of 0, the card back, are retried, so only indices 1 to 52 come out.
         If tmpCard = 0 Then Continue While
         If ModSetUpVars.Cards(tmpCard).Position = ModSetUpVars.Players.TheDeck Then
            TheCard = tmpCard
            Found = True
            Exit While
         End If
      End While
      Return TheCard
   End Function

   ''' <summary>
   ''' Rebuilds NCH from scratch by counting the cards whose Position is each seat; cards in TheDeck
   ''' or InDiscard count for no one. PlayCardAG runs this right after a card is discarded and reads
   ''' NCH to detect an emptied hand.
   ''' </summary>
   Sub CheckNumCardsHand()
      ' Counts the number of cards each player has - so can see how many cards each has
      Dim I As Integer = 0
      For I = 1 To 4
         ' Cleared first because the loops below add to the counts with +=.
         ModSetUpVars.NCH(I) = 0
      Next

      For I = 1 To 52
         If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.South Then ModSetUpVars.NCH(ModSetUpVars.Players.South) += 1
      Next

      For I = 1 To 52
         If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.West Then ModSetUpVars.NCH(ModSetUpVars.Players.West) += 1
      Next

      For I = 1 To 52
         If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.North Then ModSetUpVars.NCH(ModSetUpVars.Players.North) += 1
      Next

      For I = 1 To 52
         If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.East Then ModSetUpVars.NCH(ModSetUpVars.Players.East) += 1
      Next

   End Sub

   ''' <summary>
   ''' If CurrentSuit matches none of the four cases, the label reads "Current suit:- Current Suit"
   ''' and ImgSuits keeps its previous image.
   ''' </summary>
   Sub AnnounceSuit()
      ' Shows which are the trumps once an Ace has been played
      Dim msg As String = "Current Suit"

      Select Case ModSetUpVars.CurrentSuit
         Case ModSetUpVars.Suits.Diamonds
            msg = "Diamonds"
            Table.ImgSuits.Image = My.Resources.DIAMONDSIMAGE
         Case ModSetUpVars.Suits.Spades
            msg = "Spades"
            Table.ImgSuits.Image = My.Resources.SPADESIMAGE
         Case ModSetUpVars.Suits.Hearts
            msg = "Hearts"
            Table.ImgSuits.Image = My.Resources.HEARTSIMAGE
         Case ModSetUpVars.Suits.Clubs
            msg = "Clubs"
            Table.ImgSuits.Image = My.Resources.CLUBSIMAGE
      End Select

      ' The pause here is only 50 longer than Speed, and DelayMS is set back to Speed afterwards.
      ModSetUpVars.DelayMS = My.Settings.Speed + 50
      Table.LblSuit.Text = "Current suit:- " & msg
      ModSetUpVars.PauseIt()
      ModSetUpVars.DelayMS = My.Settings.Speed
   End Sub

   ''' <summary>
   ''' A Who value that is not one of the four seats changes no label; TheCard must be a valid index
   ''' into Cards.
   ''' </summary>
   Sub PrintCardPlayed(ByVal Who As ModSetUpVars.Players, ByVal TheCard As Integer)
      ' For each card played - this prints below each table who played what
      If Who = ModSetUpVars.Players.West Then Table.LblPlayedWest.Text = "Played " & ModSetUpVars.Cards(TheCard).DisplayName
      If Who = ModSetUpVars.Players.East Then Table.LblPlayedEast.Text = "Played " & ModSetUpVars.Cards(TheCard).DisplayName
      If Who = ModSetUpVars.Players.North Then Table.LblPlayedNorth.Text = "Played " & ModSetUpVars.Cards(TheCard).DisplayName
      If Who = ModSetUpVars.Players.South Then Table.LblPlayedSouth.Text = "Played " & ModSetUpVars.Cards(TheCard).DisplayName
   End Sub

   ''' <summary>
   ''' Every Who ends at the same point, the card face up on the discard pile at (285, 223), with a
   ''' sound and brought to the front. West, North and East first pass through a seat-specific
   ''' point. South's card gets only a pause before the final move, and East's gets no pause between
   ''' its two moves. Nothing happens, not even the DelayMS change, once GameStarted is False.
   ''' </summary>
   Sub MoveDiscard(ByVal WhichCard As Integer, ByVal Who As ModSetUpVars.Players)
      ' Animates the play of cards from each player to the pile
      If Not ModSetUpVars.GameStarted Then Exit Sub

      ModSetUpVars.DelayMS = My.Settings.Speed + 300

      Select Case Who
         Case ModSetUpVars.Players.West
            ModSetUpVars.TheCards(WhichCard).Location = New Point(146, 225)
            ModSetUpVars.TheCards(WhichCard).BringToFront()
            ModSetUpVars.PauseIt()
         Case ModSetUpVars.Players.South
            ModSetUpVars.PauseIt()
         Case ModSetUpVars.Players.North
            ' North and East show the face image from their first move; West gets it only at the
            ' final move below.
            ModSetUpVars.TheCards(WhichCard).Image = ModSetUpVars.Cards(WhichCard).CardImage
            ModSetUpVars.TheCards(WhichCard).Location = New Point(292, 196)
            ModSetUpVars.TheCards(WhichCard).BringToFront()
            ModSetUpVars.PauseIt()

         Case ModSetUpVars.Players.East
            ModSetUpVars.TheCards(WhichCard).Image = ModSetUpVars.Cards(WhichCard).CardImage
            ModSetUpVars.TheCards(WhichCard).Location = New Point(422, 308)
            ModSetUpVars.TheCards(WhichCard).BringToFront()

      End Select

      ModSetUpVars.TheCards(WhichCard).Image = ModSetUpVars.Cards(WhichCard).CardImage
      ModSetUpVars.TheCards(WhichCard).Location = New Point(285, 223)
      ModSetUpVars.CardSndSlow()
      ModSetUpVars.TheCards(WhichCard).BringToFront()
      SortHands(Who)  'Put the card in the hand that was played
      ModSetUpVars.DelayMS = My.Settings.Speed
   End Sub

   ''' <summary>
   ''' Applies a played card's effects: it marks the card InDiscard and sets the flag for an 8
   ''' (skip), 9 (play again) or 7 (pickup penalty). It then animates the card from the
   ''' CurrentPlayer's seat and updates CurrentSuit. IncrementTurns clears the 8 and 9 flags, and
   ''' DealwithSevens clears the 7 flag.
   ''' </summary>
   Sub GiveCardValues(ByVal TheCard As Integer)
      ' Set first so CheckNumCardsHand, which PlayCardAG runs after this returns, no longer counts
      ' the card in any hand.
      ModSetUpVars.Cards(TheCard).Position = ModSetUpVars.Players.InDiscard

      ' Set the special values for cards that we care about
      If ModSetUpVars.Cards(TheCard).Value = ModSetUpVars.ValueForPlaying.Eight Then
         ModSetUpVars.A8Played = True
      ElseIf ModSetUpVars.Cards(TheCard).Value = ModSetUpVars.ValueForPlaying.Nine Then
         ModSetUpVars.A9Played = True
      ElseIf ModSetUpVars.Cards(TheCard).Value = ModSetUpVars.ValueForPlaying.Seven Then
         ModSetUpVars.A7Played = True
         ' Each 7 raises the count, and the penalty is Num7sPlayed * 2 cards, so two 7s in a row
         ' mean drawing 4.
         ModSetUpVars.Num7sPlayed += 1
      End If

      ' The animation follows CurrentPlayer, not the card's previous Position; a CurrentPlayer
      ' outside the four seats gets no animation.
      Select Case ModSetUpVars.CurrentPlayer

         ' Move the cards to where it was played from
         Case ModSetUpVars.Players.West
            MoveDiscard(TheCard, ModSetUpVars.Players.West)
         Case ModSetUpVars.Players.South
            MoveDiscard(TheCard, ModSetUpVars.Players.South)
         Case ModSetUpVars.Players.East
            MoveDiscard(TheCard, ModSetUpVars.Players.East)
         Case ModSetUpVars.Players.North
            MoveDiscard(TheCard, ModSetUpVars.Players.North)
         Case Else

      End Select

      ' Find what the trumps are
      If ModSetUpVars.Cards(ModSetUpVars.DiscardCard).Value <> ModSetUpVars.ValueForPlaying.Ace Then
         ModSetUpVars.CurrentSuit = ModSetUpVars.Cards(ModSetUpVars.DiscardCard).TheSuit
      End If
   End Sub

   ''' <summary>
   ''' At the end of a hand, turns the West, East and North cards still held face up; South's cards
   ''' and cards in the deck or discard are left unchanged.
   ''' </summary>
   Sub ShowTheCards()
      ' Shows all the cards left in hand
      For I As Short = 1 To 52
         If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.West Or ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.East Or ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.North Then ModSetUpVars.TheCards(I).Image = ModSetUpVars.Cards(I).CardImage
      Next
   End Sub

   ''' <summary>
   ''' Adds the PointsValue of every card still held to its holder's Points. It is called once per
   ''' finished hand, so totals build up across hands, and a seat with an empty hand adds nothing.
   ''' </summary>
   Sub AddScores()
      ' Add the score to the relevant players
      For I As Short = 1 To 52
         If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.South Then
            ModSetUpVars.Points(ModSetUpVars.Players.South) += ModSetUpVars.Cards(I).PointsValue
         ElseIf ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.West Then
            ModSetUpVars.Points(ModSetUpVars.Players.West) += ModSetUpVars.Cards(I).PointsValue
         ElseIf ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.North Then
            ModSetUpVars.Points(ModSetUpVars.Players.North) += ModSetUpVars.Cards(I).PointsValue
         ElseIf ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.East Then
            ModSetUpVars.Points(ModSetUpVars.Players.East) += ModSetUpVars.Cards(I).PointsValue
         End If
      Next
   End Sub

   ''' <summary>
   ''' Called after scoring and after EndGame zeroes Points, so the captions match the stored
   ''' totals.
   ''' </summary>
   Sub ShowScores()
      ' Display the scores in the relevant part of the program
      Table.TSPlayersPoints.Text = My.Settings.PName & " points " & ModSetUpVars.Points(ModSetUpVars.Players.South) & "/" & 100
      Table.TSNorthPoints.Text = My.Settings.NName & " points " & ModSetUpVars.Points(ModSetUpVars.Players.North) & "/" & 100
      Table.TSEastPoints.Text = My.Settings.Ename & " points " & ModSetUpVars.Points(ModSetUpVars.Players.East) & "/" & 100
      Table.TSWestPoints.Text = My.Settings.Wname & " points " & ModSetUpVars.Points(ModSetUpVars.Players.West) & "/" & 100
   End Sub

   ''' <summary>
   ''' Resets the table after a game is won: all 52 cards go back to TheDeck with their pictures
   ''' hidden, and the info and suit displays are cleared. Points from South to East, the range that
   ''' covers the four seats in turn order, are zeroed. GameStarted becomes False, which makes the
   ''' guarded routines here exit at once.
   ''' </summary>
   Sub EndGame()
      ' Once the game has been won - ends the game
      For I As Short = 1 To 52
         ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.TheDeck
         ModSetUpVars.TheCards(I).Visible = False
      Next

      Table.LblInfo.Text = "Press F2 or go to Menu for new game"
      Table.LblSuit.Text = "Current suit "
      Table.ImgSuits.Image = My.Resources.QuestionTrumps

      For I As Integer = Players.South To Players.East
         ModSetUpVars.Points(I) = 0
      Next
      ShowScores()
      Table.LblDeck.Visible = False
      ModSetUpVars.GameStarted = False

   End Sub

   ''' <summary>
   ''' Counts Who's cards per suit and returns the largest suit. Because each test uses &gt;=, ties
   ''' go to Diamonds, then Clubs, then Hearts, e.g. D=2, C=3, H=3, S=1 gives Clubs and an empty
   ''' hand gives Diamonds. Spades wins only when it is strictly larger than each of the other
   ''' three.
   ''' </summary>
   Function GetBiggestSuit(ByVal Who As ModSetUpVars.Players) As ModSetUpVars.Suits
      ' Find what the largest suit is in a players hand
      Dim C As Suits
      Dim D As Suits
      Dim H As Suits
      Dim S As Suits
      For I As Short = 1 To 52
         If ModSetUpVars.Cards(I).Position = Who Then
            If ModSetUpVars.Cards(I).TheSuit = ModSetUpVars.Suits.Diamonds Then D += 1
            If ModSetUpVars.Cards(I).TheSuit = ModSetUpVars.Suits.Clubs Then C += 1
            If ModSetUpVars.Cards(I).TheSuit = ModSetUpVars.Suits.Hearts Then H += 1
            If ModSetUpVars.Cards(I).TheSuit = ModSetUpVars.Suits.Spades Then S += 1
         End If
      Next

      ' Send back the suit that the most easiest left in the computers hand
      If D >= C And D >= H And D >= S Then
         Return ModSetUpVars.Suits.Diamonds
      ElseIf C >= D And C >= H And C >= S Then
         Return ModSetUpVars.Suits.Clubs
      ElseIf H >= D And H >= C And H >= S Then
         Return ModSetUpVars.Suits.Hearts
      End If
      Return ModSetUpVars.Suits.Spades
   End Function

   ''' <summary>
   ''' Chooses the suit after an Ace for CurrentPlayer, not for a passed-in seat. A computer seat
   ''' takes the suit it holds most of, and the suit is announced at once. For South, GBSuits is
   ''' shown and the loop processes events until ActionCompleted becomes True, which happens only
   ''' when something sets it during those events.
   ''' </summary>
   Sub DealwithAces()
      ' Deal with Aces played - choose which trumps you want.

      If ModSetUpVars.CurrentPlayer <> ModSetUpVars.Players.South Then     ' Machine choice for trumps
         ' Called from VPAGOthers while the Ace is still in the hand, so the Ace counts toward its
         ' own suit.
         ModSetUpVars.CurrentSuit = GetBiggestSuit(ModSetUpVars.CurrentPlayer)
         AnnounceSuit()
      Else
         Table.LblInfo.Text = My.Settings.PName & " choose your trumps bottom right."
         Table.GBSuits.Visible = True
         ModSetUpVars.ActionCompleted = False
         Do
            Application.DoEvents()      ' Wait for user action to continue program
         Loop While Not ModSetUpVars.ActionCompleted

      End If

   End Sub

   ''' <summary>
   ''' Decides who plays next: it either hands control to a computer seat through TakeTurn or
   ''' prompts South and returns to wait for input. Pending 8 and 9 flags are dealt with first and
   ''' cleared. Otherwise the turn moves one seat on, in the order South, West, North, East, then
   ''' South again.
   ''' </summary>
   Sub IncrementTurns()
      ' Allows the current player to choose what to play by telling them to play a card or telling them to draw a card or play a 7
      CheckNumCardsHand()

      Dim I As Integer
      Dim J As Integer

      Dim K As Integer

      ' Hands are recounted even when the game has not started; only the turn handling is skipped.
      If Not ModSetUpVars.GameStarted Then Exit Sub

      If ModSetUpVars.A8Played Then
         ModSetUpVars.A8Played = False
         ' Players misses their turn

         If ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.East Then
            Table.LblInfo.Text = "8 played " & My.Settings.PName & " you miss turn"
            Table.LblPlayedSouth.Text = "Missed turn"
            ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.West
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.North Then
            Table.LblInfo.Text = "8 played " & My.Settings.Ename & " missed turn"
            Table.LblPlayedEast.Text = "Missed turn"
            ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.West Then
            Table.LblInfo.Text = "8 played " & My.Settings.NName & " missed turn"
            Table.LblPlayedNorth.Text = " Missed turn"
            ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.East
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South Then
            Table.LblInfo.Text = "8 played " & My.Settings.Wname & " missed turn"
            Table.LblPlayedWest.Text = " Missed turn"
            ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.North
         Else

         End If

         ' Every route out of the skip branch ends the call: a computer seat plays at once, and
         ' South is checked for a legal card.
         If ModSetUpVars.CurrentPlayer <> ModSetUpVars.Players.South Then
            WriteInfo(ModSetUpVars.CurrentPlayer, " is playing now")
            TakeTurn(ModSetUpVars.CurrentPlayer)
            Exit Sub
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South Then
            ' South is told to click a card only if some card in hand passes CanPlayerPlay;
            ' otherwise the pass button is shown. This branch and the 9 branch show plain Take a
            ' Card text without looking at A7Played.
            For I = 1 To 52
               If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.South Then
                  If CanPlayerPlay(I) Then
                     Table.LblInfo.Text = My.Settings.PName & " Click card to play."
                     Exit Sub
                  End If
               End If
            Next

            Table.CmdPass.Visible = True
            Table.CmdPass.Focus()
            Table.CmdPass.Text = "Take a Card"
            Table.LblInfo.Text = My.Settings.PName & " you cannot play, click button."
            Exit Sub
         End If
      End If

      ' Same play again
      If ModSetUpVars.A9Played Then
         ModSetUpVars.A9Played = False
         WriteInfo(ModSetUpVars.CurrentPlayer, " 9 played - playing again")
         If ModSetUpVars.CurrentPlayer <> ModSetUpVars.Players.South Then
            WriteInfo(ModSetUpVars.CurrentPlayer, " is now playing")
            TakeTurn(ModSetUpVars.CurrentPlayer)
            Exit Sub
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South Then
            For J = 1 To 52
               If ModSetUpVars.Cards(J).Position = ModSetUpVars.Players.South Then
                  If CanPlayerPlay(J) Then
                     Table.LblInfo.Text = My.Settings.PName & " Click on card to play."
                     Exit Sub
                  End If
               End If
            Next

            Table.CmdPass.Visible = True
            Table.CmdPass.Focus()
            Table.CmdPass.Text = "Take a Card"
            Table.LblInfo.Text = My.Settings.PName & " you cannot go - click button."
            Exit Sub
         End If
      End If


      Table.LblInfo.Text = ""
      ' East is the last seat, so play wraps to South; every other seat moves on by adding 1 to
      ' its Players value.
      If ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.East Then
         ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South
      Else
         ModSetUpVars.CurrentPlayer += 1
      End If

      ModSetUpVars.PauseIt()
      If ModSetUpVars.CurrentPlayer <> ModSetUpVars.Players.South Then
         WriteInfo(ModSetUpVars.CurrentPlayer, " is now playing")
         TakeTurn(ModSetUpVars.CurrentPlayer)
      ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South Then
         For K = 1 To 52
            If ModSetUpVars.Cards(K).Position = ModSetUpVars.Players.South Then
               If CanPlayerPlay(K) Then
                  Table.LblInfo.Text = My.Settings.PName & " Click card to play."
                  Exit Sub
               End If
            End If
         Next
         ' While a 7 is pending, only another 7 passes CanPlayerPlay, so a South with none must
         ' pick up; the button shows the penalty, e.g. "Take 2" after one 7.
         If ModSetUpVars.A7Played Then
            Table.CmdPass.Visible = True
            Table.CmdPass.Focus()
            Table.CmdPass.Text = "Take " & ModSetUpVars.Num7sPlayed * 2
            Table.LblInfo.Text = My.Settings.PName & " you cannot go - click button."
            Table.LblInfo.Text = My.Settings.PName & " you must pick up - no 7s."
         Else
            Table.CmdPass.Visible = True
            Table.CmdPass.Focus()
            Table.CmdPass.Text = "Take Card"
            Table.LblInfo.Text = My.Settings.PName & " you cannot go - click button."
         End If

      End If

   End Sub

   ''' <summary>
   ''' Completes a play of TheCard by any seat: the card is discarded with its effects, hands are
   ''' recounted, and if any seat now holds no cards the hand is scored. Otherwise the suit is
   ''' announced and IncrementTurns moves play on. DiscardCard must already hold TheCard.
   ''' </summary>
   Sub PlayCardAG(ByVal TheCard As Integer)
      If Not ModSetUpVars.GameStarted Then Exit Sub
      GiveCardValues(TheCard)

      CheckNumCardsHand()

      Table.CmdPass.Visible = False

      ' The Hand Over messages below name CurrentPlayer, the seat that has just played, as the one
      ' who won the hand.
      If ModSetUpVars.NCH(ModSetUpVars.Players.South) = 0 Or ModSetUpVars.NCH(ModSetUpVars.Players.North) = 0 Or ModSetUpVars.NCH(ModSetUpVars.Players.West) = 0 Or ModSetUpVars.NCH(ModSetUpVars.Players.East) = 0 Then
         ShowTheCards()
         AddScores()
         ShowScores()
         ' The game ends once any seat reaches 100, and the winner is the seat with the strictly
         ' lowest total. A tie for lowest falls to the Else branch and DealCards is called
         ' instead; e.g. South 40, West 105, North 60, East 40 has no strictly lowest seat, so the
         ' cards are dealt again without EndGame zeroing Points.
         If ModSetUpVars.Points(ModSetUpVars.Players.South) >= 100 Or ModSetUpVars.Points(ModSetUpVars.Players.West) >= 100 Or ModSetUpVars.Points(ModSetUpVars.Players.North) >= 100 Or ModSetUpVars.Points(ModSetUpVars.Players.East) >= 100 Then
            If ModSetUpVars.Points(ModSetUpVars.Players.South) < ModSetUpVars.Points(ModSetUpVars.Players.West) And ModSetUpVars.Points(ModSetUpVars.Players.South) < ModSetUpVars.Points(ModSetUpVars.Players.North) And ModSetUpVars.Points(ModSetUpVars.Players.South) < ModSetUpVars.Points(ModSetUpVars.Players.East) Then
               ' The winner's counter (NGWS, NGWW, NGWN or NGWE) is raised and saved in user
               ' settings before EndGame clears the table.
               With My.Settings
                  .NGWS += 1
                  My.Settings.Save()
               End With

               MessageBox.Show(My.Settings.PName & " Congratulations you won the game and the win has been recorded - see statistics menu. Press F2 for new or us Menu to exit", "Game Over", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
               EndGame()
               Exit Sub
            ElseIf ModSetUpVars.Points(ModSetUpVars.Players.West) < ModSetUpVars.Points(ModSetUpVars.Players.South) And ModSetUpVars.Points(ModSetUpVars.Players.West) < ModSetUpVars.Points(ModSetUpVars.Players.North) And ModSetUpVars.Points(ModSetUpVars.Players.West) < ModSetUpVars.Points(ModSetUpVars.Players.East) Then
               With My.Settings
                  .NGWW += 1
               End With
               My.Settings.Save()
               MessageBox.Show(My.Settings.Wname & " won the game and the win has been recorded - see statistics menu. Press F2 for new game or go to Menu to exit.", "Game Over", MessageBoxButtons.OK, MessageBoxIcon.Information)
               EndGame()
               Exit Sub
            ElseIf ModSetUpVars.Points(ModSetUpVars.Players.North) < ModSetUpVars.Points(ModSetUpVars.Players.South) And ModSetUpVars.Points(ModSetUpVars.Players.North) < ModSetUpVars.Points(ModSetUpVars.Players.West) And ModSetUpVars.Points(ModSetUpVars.Players.North) < ModSetUpVars.Points(ModSetUpVars.Players.East) Then
               With My.Settings
                  .NGWN += 1
                  My.Settings.Save()
               End With

               MessageBox.Show(My.Settings.NName & " won the game and the win has been recorded - see statistics menu.Press F2 for new game or go to Menu to exit", "Game Over", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
               EndGame()
               Exit Sub
            ElseIf ModSetUpVars.Points(ModSetUpVars.Players.East) < ModSetUpVars.Points(ModSetUpVars.Players.South) And ModSetUpVars.Points(ModSetUpVars.Players.East) < ModSetUpVars.Points(ModSetUpVars.Players.West) And ModSetUpVars.Points(ModSetUpVars.Players.East) < ModSetUpVars.Points(ModSetUpVars.Players.North) Then
               With My.Settings
                  .NGWE += 1
                  My.Settings.Save()
               End With

               MessageBox.Show(My.Settings.Ename & " won the game and the win has been recorded - see statistics menu. Press F2 for new game or go to Menu to exit.", "Game Over", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
               EndGame()
               Exit Sub
            Else
               MessageBox.Show("Players tied, so we will play another round.", "Game Tied.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
               DealCards()
               Exit Sub
            End If


         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.West Then
            MessageBox.Show(My.Settings.Wname & " won this hand - see points below. Game not over - dealing again.", "Hand Over.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DealCards()
            Exit Sub
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.North Then
            MessageBox.Show(My.Settings.NName & " won this hand - see points below. Game not over - dealing again.", "Hand Over.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            DealCards()
            Exit Sub
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.East Then
            MessageBox.Show(My.Settings.Ename & " won this hand - see points below. Game not over - dealing again.", "Hand Over.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            DealCards()
            Exit Sub
         ElseIf ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South Then
            MessageBox.Show(My.Settings.PName & " you won this hand - see points below. Game not over - dealing again.", "Hand Over.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            DealCards()
            Exit Sub
         End If
      End If

      ' Reached only when every seat still holds cards.
      AnnounceSuit()
      IncrementTurns()
      ModSetUpVars.DelayMS = My.Settings.Speed
   End Sub

   ''' <summary>
   ''' Tells whether TheCard may go on the current discard. A card of the same value as DiscardCard
   ''' is always allowed, which is how a 7 answers a 7. Matching CurrentSuit or playing an Ace
   ''' counts only while no 7 is pending. The result starts as False and is set through the function
   ''' name.
   ''' </summary>
   Function CanPlayerPlay(ByVal TheCard As Integer) As Boolean
      CanPlayerPlay = False
      If ModSetUpVars.Cards(TheCard).Value = ModSetUpVars.Cards(ModSetUpVars.DiscardCard).Value Then
         CanPlayerPlay = True
      ElseIf ModSetUpVars.CurrentSuit = ModSetUpVars.Cards(TheCard).TheSuit And Not ModSetUpVars.A7Played Then
         CanPlayerPlay = True
      ElseIf ModSetUpVars.Cards(TheCard).Value = ModSetUpVars.ValueForPlaying.Ace And Not ModSetUpVars.A7Played Then
         CanPlayerPlay = True
      End If
   End Function

   ''' <summary>
   ''' Chooses a card for computer seat Who and returns its index, or 0 if nothing fits. It tries in
   ''' order: a 7 on a 7, an Ace, a card of CurrentSuit, then a card of the discard's value. Every
   ''' successful branch sets DiscardCard itself before returning, and all but the suit branch also
   ''' set CurrentSuit.
   ''' </summary>
   Function VPAGOthers(ByVal Who As ModSetUpVars.Players) As Integer
      Dim thiscard As Integer = 0


      ' Check 7s
      If ModSetUpVars.Cards(ModSetUpVars.DiscardCard).Value = ModSetUpVars.ValueForPlaying.Seven Then
         thiscard = 1
         While thiscard <= 52
            If ModSetUpVars.Cards(thiscard).Position = Who Then
               If ModSetUpVars.Cards(thiscard).Value = ModSetUpVars.ValueForPlaying.Seven Then
                  ModSetUpVars.CurrentSuit = ModSetUpVars.Cards(thiscard).TheSuit
                  ModSetUpVars.DiscardCard = thiscard
                  Return thiscard
               End If
            End If
            thiscard += 1
         End While
      End If

      thiscard = 1
      ' Check highest Ace
      While thiscard <= 52
         If ModSetUpVars.Cards(thiscard).Position = Who Then
            If ModSetUpVars.Cards(thiscard).Value = ModSetUpVars.ValueForPlaying.Ace And Not ModSetUpVars.A7Played Then
               ' Ace on Ace: the played Ace's own suit becomes CurrentSuit without a choice.
               If ModSetUpVars.Cards(ModSetUpVars.DiscardCard).Value = ModSetUpVars.ValueForPlaying.Ace Then
                  Table.LblInfo.Text = " Ace on Ace - suit of last Ace."
                  ModSetUpVars.CurrentSuit = ModSetUpVars.Cards(thiscard).TheSuit
                  AnnounceSuit()

                  ModSetUpVars.DiscardCard = thiscard
                  PrintCardPlayed(Who, thiscard)
                  Return thiscard
               Else
                  ' On any other discard, DealwithAces sets the suit for CurrentPlayer, waiting
                  ' for a choice if that is South, before DiscardCard moves to the Ace.
                  DealwithAces()

                  WriteInfo(Who, " has chosen suit")

                  ModSetUpVars.DiscardCard = thiscard
                  PrintCardPlayed(Who, thiscard)
                  Return thiscard
               End If
            End If
         End If
         thiscard += 1
      End While

      ' NOtrumps - play highest card same suit
      thiscard = 52
      While thiscard >= 1
         If ModSetUpVars.Cards(thiscard).Position = Who Then
            If ModSetUpVars.Cards(thiscard).TheSuit = ModSetUpVars.CurrentSuit And Not ModSetUpVars.A7Played Then
               ModSetUpVars.DiscardCard = thiscard
               PrintCardPlayed(Who, thiscard)
               Return thiscard
            End If
         End If
         thiscard -= 1
      End While

      ' Last try: a card of the discard's value switches CurrentSuit to its own suit, e.g. a 5 of
      ' another suit played on a 5.
      thiscard = 1
      While thiscard <= 52
         If ModSetUpVars.Cards(thiscard).Position = Who Then
            If ModSetUpVars.Cards(thiscard).Value = ModSetUpVars.Cards(ModSetUpVars.DiscardCard).Value Then
               ModSetUpVars.CurrentSuit = ModSetUpVars.Cards(thiscard).TheSuit
               AnnounceSuit()
               ModSetUpVars.DiscardCard = thiscard
               PrintCardPlayed(Who, thiscard)
               Return thiscard
            End If
         End If
         thiscard += 1
      End While

      ' Pauses at the current DelayMS and resets it; TakeTurn treats the 0 returned as a signal to
      ' draw.
      ModSetUpVars.PauseIt()
      ModSetUpVars.DelayMS = My.Settings.Speed

      Return 0 ' Did not find a card to play
   End Function

   ''' <summary>
   ''' Pass has already given the card its new Position, so this only moves the picture, labels the
   ''' seat as taking a card, pauses with DelayMS raised by 300 and calls SortHands for that seat.
   ''' </summary>
   Sub MoveCardFromStock(ByVal Who As ModSetUpVars.Players, ByVal TheCard As Integer)
      ' Animates cards being drawn
      ModSetUpVars.DelayMS = My.Settings.Speed + 300

      Select Case Who

         Case ModSetUpVars.Players.West
            Table.LblPlayedWest.Text = "Taking card."
            ModSetUpVars.TheCards(TheCard).Location = New Point(146, 274)
            ModSetUpVars.TheCards(TheCard).BringToFront()
            ModSetUpVars.PauseIt()
            SortHands(ModSetUpVars.Players.West)
         Case ModSetUpVars.Players.North
            Table.LblPlayedNorth.Text = "Taking card."
            ModSetUpVars.TheCards(TheCard).Location = New Point(288, 120)
            ModSetUpVars.TheCards(TheCard).BringToFront()
            ModSetUpVars.PauseIt()
            SortHands(ModSetUpVars.Players.North)
         Case ModSetUpVars.Players.East
            Table.LblPlayedEast.Text = "Taking card."
            ModSetUpVars.TheCards(TheCard).Location = New Point(414, 224)
            ModSetUpVars.TheCards(TheCard).BringToFront()
            ModSetUpVars.PauseIt()
            SortHands(ModSetUpVars.Players.East)
         Case ModSetUpVars.Players.South
            Table.LblPlayedSouth.Text = "Taking card."
            ModSetUpVars.TheCards(TheCard).Location = New Point(146, 362)
            ModSetUpVars.TheCards(TheCard).BringToFront()
            ModSetUpVars.PauseIt()
            SortHands(ModSetUpVars.Players.South)

      End Select
      ModSetUpVars.DelayMS = My.Settings.Speed
   End Sub

   ''' <summary>
   ''' Draws one random card from the stock into Who's hand. If the stock is empty, it is first
   ''' rebuilt from the discards, and play goes on against the same top card. NumCardsLeft drops by
   ''' one, and the stock label is updated after each draw.
   ''' </summary>
   Sub Pass(ByVal Who As ModSetUpVars.Players)
      If Not ModSetUpVars.GameStarted Then Exit Sub

      Dim CardIdent As Short

      Dim CardFound As Boolean = False
      Dim I As Short = 0

      ' First checks whether any card is in TheDeck at all.
      For I = 1 To 52
         If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.TheDeck Then
            CardFound = True
            Exit For
         End If
      Next

      If Not CardFound Then
         MessageBox.Show("Deck empty, shuffling and replacing with Discarded cards.", "Replenishing Deck.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
         For I = 1 To 52
            ' The top discard stays in InDiscard so CanPlayerPlay and VPAGOthers still have a card
            ' to match.
            If ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.InDiscard And Not I = ModSetUpVars.DiscardCard Then

               ModSetUpVars.Cards(I).Position = ModSetUpVars.Players.TheDeck
               ' The count rises by one per returned card, e.g. 10 discards returned to an empty
               ' stock show Stock: 10.
               ModSetUpVars.NumCardsLeft += 1
               Table.LblDeck.Text = "Stock: " & ModSetUpVars.NumCardsLeft
            End If
         Next
         ShufflePlaceStock()
      End If

      ' Same random pick as GetSingleCard, giving indices 1 to 52 with 0 retried; it needs at
      ' least one card in TheDeck after any refill.
      CardFound = False
      While CardFound = False
         Randomize()
         CardIdent = Rnd() * 52
         If CardIdent = 0 Then Continue While
         If ModSetUpVars.Cards(CardIdent).Position = ModSetUpVars.Players.TheDeck Then
            ModSetUpVars.Cards(CardIdent).Position = Who
            CardFound = True
         End If
      End While
      ModSetUpVars.NumCardsLeft -= 1
      Table.LblDeck.Text = "Stock: " & ModSetUpVars.NumCardsLeft

      ' Only the four seats are animated; the card's Position was set above in every case.
      Select Case Who
         Case ModSetUpVars.Players.South
            MoveCardFromStock(ModSetUpVars.Players.South, CardIdent)
         Case ModSetUpVars.Players.West
            MoveCardFromStock(ModSetUpVars.Players.West, CardIdent)
         Case ModSetUpVars.Players.North
            MoveCardFromStock(ModSetUpVars.Players.North, CardIdent)
         Case ModSetUpVars.Players.East
            MoveCardFromStock(ModSetUpVars.Players.East, CardIdent)
      End Select

      SortHands(Who)
      ShufflePlaceStock()
      ModSetUpVars.DelayMS = My.Settings.Speed
   End Sub

   ''' <summary>
   ''' Plays one turn for a computer seat. With a 7 pending, DealwithSevens acts for CurrentPlayer.
   ''' Otherwise, if VPAGOthers finds nothing, the seat draws once through Pass and tries again, and
   ''' if that also fails it passes through IncrementTurns. PlayCardAG itself carries play on, so
   ''' the SortHands after it runs only once that nested play returns.
   ''' </summary>
   Sub TakeTurn(ByVal Who As ModSetUpVars.Players)
      Dim TheCard As Short = 0
      If Not ModSetUpVars.GameStarted Then Exit Sub

      If ModSetUpVars.A7Played Then
         DealwithSevens()
      Else

         TheCard = VPAGOthers(Who)
         If TheCard > 0 Then
            ModSetUpVars.DiscardCard = TheCard
            PrintCardPlayed(Who, ModSetUpVars.DiscardCard)
            PlayCardAG(ModSetUpVars.DiscardCard)
            SortHands(Who)
         Else
            WriteInfo(Who, " is drawing a card.")
            ModSetUpVars.DelayMS = My.Settings.Speed + 150
            ' Draws for CurrentPlayer, the value IncrementTurns passes in as Who.
            Pass(ModSetUpVars.CurrentPlayer)
            ModSetUpVars.PauseIt()
            ModSetUpVars.DelayMS = My.Settings.Speed
            TheCard = VPAGOthers(Who)
            If TheCard > 0 Then
               WriteInfo(Who, " is playing a card.")
               ModSetUpVars.DiscardCard = TheCard
               PrintCardPlayed(Who, ModSetUpVars.DiscardCard)
               PlayCardAG(ModSetUpVars.DiscardCard)
               SortHands(Who)
            Else
               WriteInfo(Who, " is passing.")
               IncrementTurns()
            End If
         End If
         ModSetUpVars.DelayMS = My.Settings.Speed
      End If
   End Sub

   ''' <summary>
   ''' Handles a pending 7 for CurrentPlayer. South gets the pass button showing the penalty, and
   ''' the call returns to wait for input. A computer seat plays its lowest-numbered 7, which raises
   ''' Num7sPlayed for the next seat. Otherwise it draws Num7sPlayed * 2 cards, e.g. 4 after two 7s,
   ''' and may then still play.
   ''' </summary>
   Sub DealwithSevens()
      If ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South Then
         Table.LblInfo.Text = My.Settings.PName & " play 7 or click button."
         Table.CmdPass.Text = My.Settings.PName & "Take cards " & ModSetUpVars.Num7sPlayed * 2
         Table.CmdPass.Visible = True
         Table.CmdPass.Focus()
         Table.CmdPass.Enabled = True
         ModSetUpVars.PauseIt()
         Exit Sub
      Else

         For I As Short = 1 To 52
            If ModSetUpVars.Cards(I).Position = ModSetUpVars.CurrentPlayer Then
               If ModSetUpVars.Cards(I).Value = ModSetUpVars.ValueForPlaying.Seven Then
                  PrintCardPlayed(ModSetUpVars.CurrentPlayer, I)
                  WriteInfo(ModSetUpVars.CurrentPlayer, " Plays 7 on 7.")
                  ' Set before PlayCardAG because GiveCardValues reads the suit from DiscardCard.
                  ModSetUpVars.DiscardCard = I
                  PlayCardAG(I)
                  Exit Sub
               End If
            End If
         Next

         If ModSetUpVars.A7Played Then
            WriteInfo(ModSetUpVars.CurrentPlayer, " drawing " & ModSetUpVars.Num7sPlayed * 2 & " cards.")
            ' One Pass per card, so each draw is animated and the stock can refill from the
            ' discards partway through.
            For K As Integer = 1 To ModSetUpVars.Num7sPlayed * 2
               Pass(ModSetUpVars.CurrentPlayer)
            Next
            ' Cleared only after all the draws, so VPAGOthers below sees no pending 7 and may
            ' choose by suit or Ace.
            ModSetUpVars.Num7sPlayed = 0
            ModSetUpVars.A7Played = False
            Dim TmpCard As Short = 0
            TmpCard = VPAGOthers(ModSetUpVars.CurrentPlayer)
            If TmpCard > 0 Then
               PrintCardPlayed(ModSetUpVars.CurrentPlayer, TmpCard)
               PlayCardAG(TmpCard)
            Else
               If ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.West Then Table.LblPlayedWest.Text = "Passed"
               If ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.North Then Table.LblPlayedNorth.Text = "Passed"
               If ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.East Then Table.LblPlayedEast.Text = "Passed"
               If ModSetUpVars.CurrentPlayer = ModSetUpVars.Players.South Then Table.LblPlayedSouth.Text = "Passed"
               WriteInfo(ModSetUpVars.CurrentPlayer, "Passes")
               IncrementTurns()
            End If
         End If
      End If
   End Sub
End Module
