Module ModSetUpVars
    ' The shared state of the game: the deck, the seats, whose turn it is and the special cards in play.

    ' Seats are numbered 1 to 4 so they index Points and NCH; TheDeck and InDiscard are where the
    ' other cards lie.
    Public Enum Players
        TheDeck = 0
        South = 1
        West = 2
        North = 3
        East = 4
        InDiscard
        Nobody
    End Enum

    Public Enum Suits
        NoSuit
        Diamonds
        Clubs
        Hearts
        Spades
    End Enum

    Public Enum ValueForPlaying
        Ace = 1
        Two
        Three
        Four
        Five
        Six
        Seven
        Eight
        Nine
        Ten
        Jack
        Queen
        King
    End Enum

    Public Structure PlayingCard
        Public Position As Players
        Public TheSuit As Suits
        Public Value As ValueForPlaying
        Public PointsValue As Integer
        Public DisplayName As String
        Public CardImage As Image
    End Structure

    ' Slot 0 is the back of the card; 1 to 52 are the deck.
    Public Cards(52) As PlayingCard
    Public TheCards(52) As PictureBox
    Public Card As PictureBox

    ' Indexed by seat, 1 to 4.
    Public Points(4) As Integer
    Public NCH(4) As Integer

    Public GameStarted As Boolean
    Public A7Played As Boolean
    Public A8Played As Boolean
    Public A9Played As Boolean
    Public ActionCompleted As Boolean
    Public PlayersTurn As Boolean
    Public CurrentSuit As Suits
    Public CurrentPlayer As Players
    Public Dealer As Players
    Public DiscardCard As Integer
    Public NumCardsLeft As Integer
    Public Num7sPlayed As Integer
    Public DelayMS As Integer

    Public Sub PauseIt()
        ' Waits DelayMS milliseconds while the table keeps painting and taking clicks.
        Dim Waited As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop While Waited.ElapsedMilliseconds < DelayMS
    End Sub

    Public Sub PlayCardSound()
        My.Computer.Audio.Play(My.Resources.CardSound, AudioPlayMode.Background)
    End Sub

    Public Sub PlayShuffle()
        My.Computer.Audio.Play(My.Resources.Shuffle, AudioPlayMode.Background)
    End Sub

    Public Sub CardSndSlow()
        My.Computer.Audio.Play(My.Resources.CardSlow, AudioPlayMode.Background)
    End Sub

    Public Sub NameCards()
        ' Cards 1 to 13 are Diamonds Ace to King, then Clubs, Hearts and Spades.
        For I As Integer = 1 To 52
            Cards(I).TheSuit = CType((I - 1) \ 13 + 1, Suits)
            Cards(I).Value = CType((I - 1) Mod 13 + 1, ValueForPlaying)
            Cards(I).PointsValue = Math.Min(Cards(I).Value, 10)
            Cards(I).DisplayName = Cards(I).Value.ToString() & " of " & Cards(I).TheSuit.ToString()
        Next
    End Sub

    Public Sub GetThePicCard()
        ' The faces are cut from one sheet: 13 columns Ace to King, 4 rows in suit order.
        Dim Sheet As Bitmap = My.Resources.CardFaces
        Cards(0).CardImage = My.Resources.CardBack
        For I As Integer = 1 To 52
            Cards(I).CardImage = Sheet.Clone(New Rectangle(((I - 1) Mod 13) * 54, ((I - 1) \ 13) * 73, 54, 73), Sheet.PixelFormat)
        Next
    End Sub

End Module
