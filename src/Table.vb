''' <summary>
''' Runs the Agony card table form. It paints the background and lays out 52 face-down picture boxes
''' as the pack. It then turns South's clicks and button presses into changes to shared game state
''' declared outside this class, such as GameStarted, CurrentPlayer, CurrentSuit, DiscardCard and
''' Cards. Loading builds the pack and picks a dealer, but cards are only dealt from a new-game menu
''' item. A card click is checked for owner, turn and legality, then either starts suit nomination
''' for an Ace or adopts the card's suit before PlayCardAG takes over. Menu items edit player names
''' and win counts, which are kept in My.Settings so they survive restarts.
''' </summary>
Public Class Table

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' The gradient runs from the top-left corner to the form's right edge 23 pixels down,
        ' shading dark olive green into aquamarine. The whole client area is filled with it.
        Dim lgBrush1 As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.Width, 23), Color.DarkOliveGreen, Color.Aquamarine)
        g.FillRectangle(lgBrush1, Me.ClientRectangle)
        ' A brush holds a GDI+ handle and is made again on every paint, so it is released here
        ' each time.
        lgBrush1.Dispose()
    End Sub
    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Select Case MessageBox.Show(My.Settings.PName & " are you sure you want to leave the game?", "AGONY ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                ' End runs after Application.Exit, so the process stops outright rather than
                ' waiting for the message loop to close.
                Application.Exit()
                End
            Case Windows.Forms.DialogResult.No
        End Select
    End Sub
    Private Sub PlayAgonyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The confirmation only appears while a game is running. With no game started, the method
        ' goes straight to the deal.
        If GameStarted = True Then
            Select Case MessageBox.Show(My.Settings.PName & " you are in the middle of a game of Agony are you sure you wish to start a new one?", "New Game?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    ' A new game starts from 0 points: the deal below clears the totals.
                    GameStarted = False
                Case Windows.Forms.DialogResult.No
                    Exit Sub
            End Select
        End If
        DealCards()
    End Sub
    Public Sub SortPlacePack()
        ' The pack starts at (321, 200) and each card moves one pixel down and right. Card 52
        ' therefore lands at (372, 251), which gives a stepped stack.
        Dim locposY As Short = 200
        Dim locposX As Short = 321

        For CardCount As Short = 1 To 52

            Card = New PictureBox

            ' Every card is marked as being in the deck, whatever its earlier Position was.
            Cards(CardCount).Position = Players.TheDeck
            Card.Location = New Point(locposX, locposY)
            ' Each card sits one pixel right of and below the previous one.
            locposX += 1
            locposY += 1
            Card.Image = My.Resources.CardBack
            Card.BorderStyle = BorderStyle.None
            Card.Padding = New Padding(2, 2, 2, 2)
            Card.BackColor = Color.Black
            Card.SizeMode = PictureBoxSizeMode.AutoSize
            Card.Size = New Size(54, 73)
            ' The Tag holds the card's index into Cards. card_Click reads it back to find the card
            ' record behind the clicked picture box.
            Card.Tag = CardCount
            Card.Parent = Me
            AddHandler Card.Click, AddressOf card_Click
            TheCards(CardCount) = Card
            ' Each new box is raised above the ones made before it, so card 52 ends up on top of
            ' the stack.
            TheCards(CardCount).BringToFront()
        Next

    End Sub
    Private Sub card_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TheCardvar As Integer
        ' Under Mono the clicked card holds the mouse capture until this handler returns, so the
        ' suit panel that DealwithAces waits on would get no clicks: release it first.
        sender.Capture = False
        ' Clicks are ignored before a deal, so the face-down pack made at load cannot be played.
        If GameStarted = False Then Exit Sub


        TheCardvar = CType(sender.Tag, Integer)
        ' Only cards in South's hand can be played here, and only on South's turn.
        If Cards(TheCardvar).Position <> Players.South Then Exit Sub
        If CurrentPlayer <> Players.South Or Cards(TheCardvar).Position <> Players.South Then Exit Sub


        ' A refused card leaves CmdPass as it was, so South can still choose to draw.
        If CanPlayerPlay(TheCardvar) = False Then
            LblInfo.Text = My.Settings.PName & " you cannot play that card."
            Exit Sub
        End If
        CmdPass.Visible = False
        ' DiscardCard still points at the previous top card at this point, because it is only
        ' replaced further down. An Ace played on a non-Ace lets South nominate a suit. An Ace on
        ' an Ace falls to the Else branch and simply takes that Ace's suit.
        If Cards(TheCardvar).Value = ValueForPlaying.Ace And Cards(DiscardCard).Value <> ValueForPlaying.Ace Then
            LblInfo.Text = My.Settings.PName & " nominating suit."
            DealwithAces()
            LblInfo.Text = "See new suit from Ace on Ace."
        Else
            CurrentSuit = Cards(TheCardvar).TheSuit
            AnnounceSuit()
        End If
        If Cards(DiscardCard).Value <> ValueForPlaying.Ace And Cards(TheCardvar).Value <> ValueForPlaying.Ace Then
            CurrentSuit = Cards(TheCardvar).TheSuit
        End If

        ' The played card becomes the new top card before PlayCardAG runs, and the label reads its
        ' name from here.
        DiscardCard = TheCardvar
        LblPlayedSouth.Text = "Played " & Cards(DiscardCard).DisplayName
        PlayCardAG(TheCardvar)
    End Sub
    Private Sub Table_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The registration dialog is modal, so table setup waits until it closes.
        If My.Settings.Registered = False Then

            My.Forms.Register.ShowDialog()

        End If
        PrintUnits()
        GetThePicCard()
        NameCards()
        ' The picture boxes are built after the card names and images are prepared, and before the
        ' shuffle.
        SortPlacePack()

        PlayShuffle()
        ' Int(Rnd() * 4) + 1 gives 1 to 4, one of the four seats.
        Dealer = CType(Int(Rnd() * 4) + 1, Players)
        ' A draw that yields the deck's Players value is moved to West, so the dealer is always a
        ' seat.
        If Dealer = Players.TheDeck Then Dealer = Players.West
        ' The saved Speed setting becomes the delay between moves.
        DelayMS = My.Settings.Speed

        LblInfo.Text = My.Settings.PName & " just press F2 for new game or use menu."
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' If several radio buttons were somehow checked, the last matching line wins. If none is
        ' checked, CurrentSuit keeps its old value.
        If RadioButton1.Checked = True Then CurrentSuit = Suits.Diamonds
        If RadioButton2.Checked = True Then CurrentSuit = Suits.Clubs
        If RadioButton3.Checked = True Then CurrentSuit = Suits.Hearts
        If RadioButton4.Checked = True Then CurrentSuit = Suits.Spades

        AnnounceSuit()
        ' The choices are cleared so the panel opens blank the next time a suit is nominated.
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        RadioButton4.Checked = False
        GBSuits.Visible = False
        ' ActionCompleted is set last, after CurrentSuit is fixed and the panel is hidden, so code
        ' waiting on this flag sees the final suit.
        ActionCompleted = True

    End Sub

    Private Sub CmdPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPass.Click


        If A7Played = True Then
            CmdPass.Visible = False
            LblInfo.Text = My.Settings.PName & " you are drawing cards"
            PauseIt()
            ' Pass runs twice for South per 7 played. With Num7sPlayed = 2, South draws through
            ' four calls.
            For A As Integer = 1 To Num7sPlayed * 2
                Pass(Players.South)
            Next
            ' The penalty count is cleared once it has been drawn, so a later pass draws only one
            ' card.
            Num7sPlayed = 0
            A7Played = False
            ' After drawing, South's hand is scanned for any card CanPlayerPlay allows. One
            ' playable card is enough to stop and ask for a click. Otherwise the send button is
            ' offered.
            For AX As Short = 1 To 52
                If Cards(AX).Position = Players.South Then
                    If CanPlayerPlay(AX) = True Then
                        LblInfo.Text = My.Settings.PName & " Click card to play."
                        PauseIt()
                        Exit Sub
                    End If
                End If
            Next
            ' CmdSend is the only way forward here, because CmdPass has just been hidden.
            CmdSend.Visible = True
            CmdSend.Focus()
            LblInfo.Text = My.Settings.PName & " you cannot play. Click 'Send to West."
            PauseIt()
            PauseIt()
        Else
            CmdPass.Visible = False
            ' An ordinary pass draws once for South, then runs the same scan for a playable card
            ' as the 7s branch above.
            Pass(Players.South)
            For AX As Short = 1 To 52
                If Cards(AX).Position = Players.South Then
                    If CanPlayerPlay(AX) = True Then
                        LblInfo.Text = My.Settings.PName & " click card to play."
                        PauseIt()
                        Exit Sub
                    End If
                End If
            Next
            CmdSend.Visible = True

            CmdSend.Focus()
            LblInfo.Text = My.Settings.PName & " click Miss Turn"
            PauseIt()
        End If
    End Sub

    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSend.Click
        CmdSend.Visible = False
        ' Hiding the button first stops a second click from moving the turn on twice.
        IncrementTurns()

    End Sub

    Private Sub AgonyHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgonyHelpToolStripMenuItem.Click
        My.Forms.Help1.ShowDialog()
    End Sub

    Private Sub NewGameToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewGameToolStripMenuItem1.Click
        If GameStarted = True Then
            Select Case MessageBox.Show(My.Settings.PName & " you are in the middle of a game of Agony are you sure you wish to start a new one?", "New Game?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    ' A new game starts from 0 points: the deal below clears the totals.
                    GameStarted = False
                Case Windows.Forms.DialogResult.No
                    Exit Sub
            End Select
        End If
        DealCards()
    End Sub

    Private Sub EnterYourNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterYourNameToolStripMenuItem.Click
        Dim msg As String = ""
        Dim title As String = "Enter your name"
        msg = "If you wish to enter or change your name click Yes"
        Dim style As Integer = MsgBoxStyle.YesNo Or MsgBoxStyle.Question

        ' Display message.
        Dim response As Integer
        response = MsgBox(msg, style, title)
        Select Case response
            Case MsgBoxResult.Yes
                ' Perform some action...
                Dim prmpt As String = "Please enter your name."
                Dim ttle As String = "Player's Name"
                Dim retstr As String
                ' InputBox returns an empty string when cancelled, and that empty value is saved
                ' as the name.
                retstr = InputBox(prmpt, ttle)
                My.Settings.PName = retstr
                ' Save writes the name to disk, so it is kept after the program closes. The label
                ' changes at once.
                My.Settings.Save()
                LblSname.Text = My.Settings.PName
            Case MsgBoxResult.No
                ' Do nothing
        End Select

    End Sub

    Private Sub EnterWestNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterWestNameToolStripMenuItem.Click
        Dim msg As String = ""
        Dim title As String = "Enter name of West player"
        msg = "If you wish to change the name of West player click Yes"
        Dim style As Integer = MsgBoxStyle.YesNo Or MsgBoxStyle.Question

        ' Display message.
        Dim response As Integer
        response = MsgBox(msg, style, title)
        Select Case response
            Case MsgBoxResult.Yes
                ' Perform some action...
                Dim prmpt As String = "Please enter West's."
                Dim ttle As String = "West's Name"
                Dim retstr As String
                retstr = InputBox(prmpt, ttle)
                ' As with South's name, a cancelled prompt stores an empty West name.
                My.Settings.Wname = retstr
                My.Settings.Save()
                lblWname.Text = My.Settings.Wname
            Case MsgBoxResult.No
                ' Do nothing
        End Select

    End Sub

    Private Sub EnterNorthNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterNorthNameToolStripMenuItem.Click
        Dim msg As String = ""
        Dim title As String = "Enter name of North player"
        msg = "If you wish to change the name of North player click Yes"
        Dim style As Integer = MsgBoxStyle.YesNo Or MsgBoxStyle.Question

        ' Display message.
        Dim response As Integer
        response = MsgBox(msg, style, title)
        Select Case response
            Case MsgBoxResult.Yes
                ' Perform some action...
                Dim prmpt As String = "Please enter North's name ."
                Dim ttle As String = "North's Name"
                Dim retstr As String
                retstr = InputBox(prmpt, ttle)
                ' As with South's name, a cancelled prompt stores an empty North name.
                My.Settings.NName = retstr
                My.Settings.Save()
                LblNName.Text = My.Settings.NName
            Case MsgBoxResult.No
                ' Do nothing
        End Select

    End Sub

    Private Sub EnterEastNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterEastNameToolStripMenuItem.Click
        Dim msg As String = ""
        Dim title As String = "Enter name of East player"
        msg = "If you wish to change the name of East player click Yes"
        Dim style As Integer = MsgBoxStyle.YesNo Or MsgBoxStyle.Question

        ' Display message.
        Dim response As Integer
        response = MsgBox(msg, style, title)
        Select Case response
            Case MsgBoxResult.Yes
                ' Perform some action...
                Dim prmpt As String = "Please enter East's name"
                Dim ttle As String = "East's name Name"
                Dim retstr As String
                retstr = InputBox(prmpt, ttle)
                ' As with South's name, a cancelled prompt stores an empty East name.
                My.Settings.Ename = retstr
                My.Settings.Save()
                LblEName.Text = My.Settings.Ename
            Case MsgBoxResult.No
                ' Do nothing
        End Select

    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        My.Forms.AboutBox1.ShowDialog()

    End Sub

    Private Sub NumberWonLostToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberWonLostToolStripMenuItem.Click
        ' The four saved win counts are shown with the current seat names, in the order South,
        ' West, North, East.
        MessageBox.Show(My.Settings.PName & " you have won " & My.Settings.NGWS & " " & My.Settings.Wname & " has won " & My.Settings.NGWW & " " & My.Settings.NName & " has won " & My.Settings.NGWN & " " & My.Settings.Ename & " has won " & My.Settings.NGWE, "Number of games won by each player", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub DeleteStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteStatisticsToolStripMenuItem.Click
        Select Case MessageBox.Show(My.Settings.PName & " this will erase statistics of game won and lost do you wish to continue?", "Really Erase all Stats?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            Case Windows.Forms.DialogResult.Yes
                ' All four counters go to zero, and Save keeps the reset after the program
                ' restarts.
                My.Settings.NGWE = 0
                My.Settings.NGWN = 0
                My.Settings.NGWS = 0
                My.Settings.NGWW = 0
                My.Settings.Save()
            Case Windows.Forms.DialogResult.No
                Exit Sub
        End Select
    End Sub

End Class
