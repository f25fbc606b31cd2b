Option Explicit On
Module ModDealing

    Public Sub ClearBeforeDeal()
        'this clears the table and then the dealing procedure sets it up for play
        Dim i As Integer
        Dim j As Byte
        Table.ImgSuits.Image = My.Resources.QuestionTrumps
        Table.LblSuit.Text = "Current Suit:"

        ' GameStarted is False only before a new game's first deal, so points are cleared only then. Both
        ' branches return every card to the deck.
        If GameStarted = False Then
            'this is just before we start to play, so everything must me reset

            Table.CmdPass.Visible = False
            Table.CmdSend.Visible = False
            Table.LblDeck.Text = ""
            Table.LblPlayedSouth.Text = ""
            Table.LblPlayedEast.Text = ""
            Table.LblPlayedWest.Text = ""
            Table.LblPlayedNorth.Text = ""
            For i = 1 To 52
                TheCards(i).Visible = False
                Cards(i).Position = Players.TheDeck
            Next
            A7Played = False
            A8Played = False
            A9Played = False
            ActionCompleted = False
            CurrentSuit = Suits.NoSuit
            CurrentPlayer = Players.Nobody
            Dealer = Players.Nobody
            PlayersTurn = False
            For j = 1 To 4
                Points(j) = 0
                NCH(j) = 0
            Next
            ShowScores()
            PrintUnits()
            NumCardsLeft = 0
            DiscardCard = 0
            Num7sPlayed = 0

        Else

            'this is the start of a new deal but scores have not been reset
            A7Played = False
            A8Played = False
            A9Played = False
            Table.CmdPass.Visible = False
            Table.CmdSend.Visible = False
            Table.LblPlayedSouth.Text = ""
            Table.LblPlayedEast.Text = ""
            Table.LblPlayedWest.Text = ""
            Table.LblPlayedNorth.Text = ""
            Table.LblDeck.Text = ""
            For i = 1 To 52
                TheCards(i).Visible = False
                Cards(i).Position = Players.TheDeck
            Next
            ActionCompleted = False
            CurrentSuit = Suits.NoSuit
            CurrentPlayer = Players.Nobody
            Dealer = Players.Nobody
            PlayersTurn = False
            PrintUnits()
            NumCardsLeft = 0
            DiscardCard = 0
            Num7sPlayed = 0
            For j = 1 To 4
                NCH(j) = 0
            Next

        End If

    End Sub

    ''' <summary>
    ''' Scans from card 52 down to 1, bringing each card to the front, so lower-numbered cards end
    ''' on top of the overlap. Only South shows faces and enables clicking.
    ''' </summary>
    Public Sub SortHands(ByVal Who As Players)
        'When dealing, bottom line (when all the cards have been dealtt), will be sent in here for the player specified
        'by who. All cards will be positioned and the cards will be visible.

        Dim WCntlst As Integer = 140
        Dim ECntlst As Integer = 140
        Dim NCntlst As Integer = 188
        Dim SCntlst As Integer = 110
        Dim i As Integer = 0

        Select Case Who
            Case Players.East
                For i = 52 To 1 Step -1

                    If Cards(i).Position = Players.East Then

                        TheCards(i).Location = New Point(400, ECntlst)
                        TheCards(i).Image = My.Resources.CardBackEast
                        TheCards(i).Visible = True
                        TheCards(i).BringToFront()
                        ECntlst += 12
                    End If
                Next


            Case Players.North
                For i = 52 To 1 Step -1

                    If Cards(i).Position = Players.North Then

                        TheCards(i).Image = My.Resources.CardBackN

                        ' this is the card picture box
                        TheCards(i).Location = New Point(NCntlst, 30)
                        TheCards(i).Visible = True
                        TheCards(i).BringToFront()

                        NCntlst += 20
                    End If
                Next

            Case Players.West
                For i = 52 To 1 Step -1

                    If Cards(i).Position = Players.West Then
                        ' this is the image control holding the card.
                        TheCards(i).Location = New Point(142, WCntlst)
                        TheCards(i).Image = My.Resources.CardBackWest
                        TheCards(i).Visible = True
                        TheCards(i).BringToFront()
                        WCntlst += 12
                    End If
                Next

            Case Players.South
                For i = 52 To 1 Step -1
                    If Cards(i).Position = Players.South Then
                        ' this is the image control holding the card.
                        TheCards(i).Location = New Point(SCntlst, 350)
                        TheCards(i).Image = Cards(i).CardImage
                        TheCards(i).Visible = True
                        TheCards(i).BringToFront()
                        ' South cards step 40 px so each face stays readable. Other seats overlap
                        ' at 12 or 20 px.
                        SCntlst += 40
                        TheCards(i).Enabled = True
                    End If
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Position is set before the animation, so the SortHands call afterwards includes this card
    ''' when it lays out the hand.
    ''' </summary>
    Public Sub MoveCards(ByVal Who As Players, ByVal TheCard As Short)
        'This sub will move the card passed in as thecard from the middle of the table
        'to the screenposition of the player spcified by who

        DelayMS = 1

        Select Case Who
            Case Players.East
                'move card to east
                Cards(TheCard).Position = Players.East

                ' Moving in 16 px steps can overshoot the limit by up to 15 px. SortHands
                ' repositions the card afterwards anyway.
                While TheCards(TheCard).Left < 493
                    TheCards(TheCard).Left += 16
                    TheCards(TheCard).Image = My.Resources.CardBackEast
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                End While

            Case Players.South
                'move card to south
                Cards(TheCard).Position = Players.South

                While TheCards(TheCard).Top < 475
                    TheCards(TheCard).Image = My.Resources.CardBack
                    TheCards(TheCard).Top += 16
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                End While

            Case Players.West
                'move card to west
                Cards(TheCard).Position = Players.West

                While TheCards(TheCard).Left > 153
                    TheCards(TheCard).Left -= 16
                    TheCards(TheCard).Image = My.Resources.CardBackWest
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                End While

            Case Players.North
                'move card to north
                Cards(TheCard).Position = Players.North

                While TheCards(TheCard).Top > 56
                    TheCards(TheCard).Top -= 16
                    TheCards(TheCard).Image = My.Resources.CardBackN
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                End While

        End Select

        'shownumcards-play sound, display cards for humman if appropriate.
        PlayCardSound()
        If Who = Players.East Then
            SortHands(Players.East)
        End If
        If Who = Players.North Then
            SortHands(Players.North)
        End If
        If Who = Players.West Then
            SortHands(Players.West)
        End If
        If Who = Players.South Then
            SortHands(Players.South)
        End If

        ' NCH counts the cards in each seat's hand, so it must grow once per card dealt.
        NCH(Who) += 1
        PrintUnits()

        'sets delay back to prefered speed
        DelayMS = My.Settings.Speed
    End Sub

    Public Sub ShufflePlaceStock()
        ' This sub places all the cards (invisibly) in a place on the screen (imitating a shuffle)
        ' it then makes them visible offsetting them from each other so you can see that they are separate
        ' cards and not one block


        Dim Top As Integer = 290
        Dim Lft As Integer = 13
        Dim I As Integer

        'if all 30 turns added then the frmTable will freeze for small fraction at start of new hand.
        DelayMS = 0

        For I = 52 To 1 Step -1
            ' Only cards still in the deck are drawn, so dealt cards and the discard are left
            ' where they are.
            If Cards(I).Position = Players.TheDeck Then
                TheCards(I).Image = My.Resources.CardBack
                TheCards(I).Visible = True
                TheCards(I).Left = Lft
                TheCards(I).Top = Top
                ' Each stock card sits one pixel right of and above the previous one.
                Lft += 1
                Top -= 1
                TheCards(I).BringToFront()
            End If
        Next
        DelayMS = My.Settings.Speed


    End Sub

    Public Sub DealCards()
        Dim i As Integer
        Dim pl1 As Players
        Dim pl2 As Players
        Dim pl3 As Players
        Dim pl4 As Players
        Dim dealnum As Byte

        ' This runs while GameStarted is still False on a new game's first deal, so scores reset only then;
        ' later deals keep Points.
        ClearBeforeDeal()
        GetDealer()


        WriteInfo(Dealer, " is dealing the cards")
        GameStarted = True
        Table.LblDeck.Visible = True
        Table.LblDeck.Text = "Stock 52"
        Table.LblDeck.BringToFront()

        PlayShuffle()



        'this is just the dealing process

        Select Case Dealer
            ' The four seats rotate with the dealer, so each round of seven goes once round
            ' the table.
            Case Players.South
                pl1 = Players.West
                pl2 = Players.North
                pl3 = Players.East
                pl4 = Players.South

            Case Players.West
                pl1 = Players.North
                pl2 = Players.East
                pl3 = Players.South
                pl4 = Players.West

            Case Players.North
                pl1 = Players.East
                pl2 = Players.South
                pl3 = Players.West
                pl4 = Players.North

            Case Players.East
                pl1 = Players.South
                pl2 = Players.West
                pl3 = Players.North
                pl4 = Players.East
        End Select

        For dealnum = 1 To 7 '7 rounds each player has a card from the deck

            MoveCards(pl1, GetSingleCard())
            MoveCards(pl2, GetSingleCard())
            MoveCards(pl3, GetSingleCard())
            MoveCards(pl4, GetSingleCard())


        Next

        ' Seats are numbered 1 to 4, the same indexes NCH and Points use, so the loop counter can
        ' be cast straight to Players.
        For dealnum = 1 To 4
            'sort hands, showing players cards
            SortHands(CType(dealnum, Players))
        Next

        CheckNumCardsHand()

        PrintUnits()

        PauseIt()

        DiscardCard = GetSingleCard()

        CurrentSuit = Cards(DiscardCard).TheSuit
        ' Position must be InDiscard before ShufflePlaceStock runs, or the discard would be
        ' redrawn face down in the stock pile.
        Cards(DiscardCard).Position = Players.InDiscard

        TheCards(DiscardCard).Visible = True
        Table.LblInfo.Text = "Discard card is " & Cards(DiscardCard).DisplayName
        TheCards(DiscardCard).Image = Cards(DiscardCard).CardImage
        TheCards(DiscardCard).Left = 285
        TheCards(DiscardCard).Top = 223
        TheCards(DiscardCard).BringToFront()

        ShufflePlaceStock()
        CardSndSlow()

        AnnounceSuit()

        ' 52 cards less 28 dealt (7 to each of 4 seats) less 1 discard leaves 23 in stock.
        NumCardsLeft = 23
        Table.LblDeck.Text = "Stock: " & NumCardsLeft
        If Dealer = Players.East Then
            CurrentPlayer = Players.South
        ElseIf Dealer = Players.South Then
            CurrentPlayer = Players.West
        ElseIf Dealer = Players.West Then
            CurrentPlayer = Players.North
        ElseIf Dealer = Players.North Then
            CurrentPlayer = Players.East
        End If

        ' A seven as first discard takes this branch alone, so the eight and ace handling and the
        ' turn start below are not run here.
        If Cards(DiscardCard).Value = ValueForPlaying.Seven Then
            A7Played = True
            Num7sPlayed += 1
            DealwithSevens()

        Else
            ' An eight as first discard skips the seat that would have started, and the played
            ' label names that skipped seat.
            If Cards(DiscardCard).Value = ValueForPlaying.Eight Then
                If Dealer = Players.East Then
                    Table.LblInfo.Text = My.Settings.PName & " you  miss a turn - 8 played."
                    Table.LblPlayedSouth.Text = "Missed turn"
                    CurrentPlayer = Players.West
                    PauseIt()
                ElseIf Dealer = Players.North Then
                    Table.LblInfo.Text = " 8 played - " & My.Settings.Ename & " misses turn."
                    Table.LblPlayedEast.Text = "Missed turn"
                    CurrentPlayer = Players.South
                    PauseIt()
                ElseIf Dealer = Players.West Then
                    Table.LblInfo.Text = " 8 played - " & My.Settings.NName & " misses turn."
                    Table.LblPlayedNorth.Text = "Missed turn"
                    CurrentPlayer = Players.East
                    PauseIt()
                ElseIf Dealer = Players.South Then
                    Table.LblInfo.Text = " 8 played " & My.Settings.Wname & " misses turn."
                    Table.LblPlayedWest.Text = "Missed turn"
                    CurrentPlayer = Players.North
                End If
            End If

            ' This is checked after the eight, so when an eight was turned, CurrentPlayer is
            ' already the seat after the skipped one.
            If Cards(DiscardCard).Value = ValueForPlaying.Ace Then
                'ace left as discard. The player left it must decide on suit.
                WriteInfo(CurrentPlayer, " choosing suit")
                PauseIt()
                DealwithAces()
            End If


            ' South is the human seat. The computer seats play at once, while South either waits
            ' for a card click or is shown the Take Card button.
            If Not CurrentPlayer = Players.South Then
                WriteInfo(CurrentPlayer, " is playing a card.")
                TakeTurn(CurrentPlayer)
            Else
                ' The first card in South's hand that CanPlayerPlay accepts is enough to stop here,
                ' which leaves the turn waiting for a click.
                For i = 1 To 52
                    If Cards(i).Position = Players.South AndAlso CanPlayerPlay(i) Then
                        Table.LblInfo.Text = My.Settings.PName & " click a card to play."
                        Exit Sub
                    End If
                Next
                Table.CmdPass.Visible = True
                Table.CmdPass.Focus()
                Table.CmdPass.Text = "Take Card"
                Table.LblInfo.Text = (My.Settings.PName & " you cannot go. Click button.")
                Exit Sub

            End If
            ' This is only reached after a computer turn, because both South paths exit the sub
            ' first.
            DelayMS = My.Settings.Speed

        End If

    End Sub

End Module
