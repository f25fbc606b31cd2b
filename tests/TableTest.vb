Imports System.Reflection
Imports Agony.ModSetUpVars

<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' Loads a fresh table for each test the way the program does, and answers the dialogs that it
''' opens as a user would: a timer finds the open dialog, types into its box and clicks its button.
''' </summary>
Public MustInherit Class TableTest
    Protected Game As Agony.Table
    ' What the player was shown, in order: each dialog ("title: texts"), and each new info or suit line.
    Protected ReadOnly Seen As New List(Of String)
    ' The buttons to click in the next dialogs, each with the text to type first, if any.
    Protected ReadOnly Answers As New Queue(Of String())
    Protected OnTick As Action
    Private WithEvents Watch As New Timer With {.Interval = 5}
    Private ReadOnly Saved As New Dictionary(Of String, Object)
    Private LastInfo, LastSuit As String

    Friend Shared ReadOnly Property Settings As Agony.My.MySettings
        Get
            Return Agony.My.MySettings.Default
        End Get
    End Property

    <SetUp>
    Public Sub LoadTable()
        For Each Name As String In {"PName", "Wname", "NName", "Ename", "Speed", "NGWS", "NGWW", "NGWN", "NGWE"}
            Saved(Name) = Settings(Name)
        Next
        Settings.Speed = 0
        Seen.Clear()
        Answers.Clear()
        OnTick = Nothing
        GameStarted = False
        Agony.My.MyProject.Forms.Table = Nothing
        Game = Agony.My.MyProject.Forms.Table
        Answers.Enqueue({"Close"})
        Watch.Start()
        Game.Show()
    End Sub

    <TearDown>
    Public Sub RestoreSettings()
        Watch.Stop()
        Game.Hide()
        For Each Pair In Saved
            Settings(Pair.Key) = Pair.Value
        Next
        Settings.Save()
    End Sub

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        If Game.LblInfo.Text <> LastInfo Then LastInfo = Game.LblInfo.Text : Seen.Add(LastInfo)
        If Game.LblSuit.Text <> LastSuit Then LastSuit = Game.LblSuit.Text : Seen.Add(LastSuit)
        If OnTick IsNot Nothing Then OnTick()
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Dialog Is Game OrElse Not Dialog.Visible Then Continue For
            Dim Answer As String() = If(Answers.Count > 0, Answers.Peek(), {"OK"})
            Dim Chosen As Button = FindButton(Dialog, Answer(0))
            If Chosen Is Nothing Then
                Answer = {"OK"}
                Chosen = FindButton(Dialog, "OK")
                If Chosen Is Nothing Then Continue For
            Else
                If Answers.Count > 0 Then Answers.Dequeue()
            End If
            Dim Message As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Seen.Add(Dialog.Text & ": " & If(Message Is Nothing, "", Message.GetValue(Dialog) & " ") & String.Join(" ", Dialog.Controls.Cast(Of Control)().Select(Function(C) C.Text)))
            If Answer.Length > 1 Then Dialog.Controls.OfType(Of TextBox)().First().Text = Answer(1)
            Chosen.PerformClick()
        Next
    End Sub

    Private Shared Function FindButton(ByVal Dialog As Form, ByVal Text As String) As Button
        Return Dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(B) B.Text.Replace("&", "") = Text)
    End Function

    ''' <summary>The index in Cards of a card, as NameCards numbers them.</summary>
    Friend Shared Function CardOf(ByVal Value As ValueForPlaying, ByVal Suit As Suits) As Integer
        Return (Suit - 1) * 13 + Value
    End Function

    ''' <summary>Gives each seat a certain hand on South's turn: the rest of the cards lie in the stock,
    ''' or in the discard pile where a stock is given.</summary>
    Protected Sub SetHands(ByVal Discard As Integer, ByVal South As Integer(), ByVal West As Integer(), ByVal North As Integer(), ByVal East As Integer(), Optional ByVal Stock As Integer() = Nothing)
        For I As Integer = 1 To 52
            Cards(I).Position = If(Stock Is Nothing, Players.TheDeck, Players.InDiscard)
            If Stock IsNot Nothing AndAlso Stock.Contains(I) Then Cards(I).Position = Players.TheDeck
            If South.Contains(I) Then Cards(I).Position = Players.South
            If West.Contains(I) Then Cards(I).Position = Players.West
            If North.Contains(I) Then Cards(I).Position = Players.North
            If East.Contains(I) Then Cards(I).Position = Players.East
        Next
        Cards(Discard).Position = Players.InDiscard
        DiscardCard = Discard
        CurrentSuit = Cards(Discard).TheSuit
        CurrentPlayer = Players.South
        GameStarted = True
        Array.Clear(Points, 0, Points.Length)
        A7Played = False
        A8Played = False
        A9Played = False
        Num7sPlayed = 0
        NumCardsLeft = Enumerable.Range(1, 52).Count(Function(I) Cards(I).Position = Players.TheDeck)
        CheckNumCardsHand()
        For Seat As Integer = Players.South To Players.East
            SortHands(CType(Seat, Players))
        Next
    End Sub

    ''' <summary>Clicks a card as the player does.</summary>
    Protected Shared Sub ClickCard(ByVal Index As Integer)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(TheCards(Index), {EventArgs.Empty})
    End Sub
End Class
