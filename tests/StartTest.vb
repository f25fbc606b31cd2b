Imports Agony.ModSetUpVars

''' <summary>
''' Checks the table as it first opens: the registration notice is shown, every card lies in the
''' stock as a child of the table form, and each seat label shows its saved name.
''' </summary>
Public Class StartTest
    Inherits TableTest

    <Test>
    Public Sub TableLoadsBehindTheRegistrationNotice()
        Assert.That(Seen, Has.Some.Contains("This copy of Agony is not registered."))
        For I As Integer = 1 To 52
            Assert.That(Cards(I).Position, Iz.EqualTo(Players.TheDeck))
            Assert.That(TheCards(I).Parent, Iz.SameAs(Game))
        Next
        Assert.That({Game.LblSname.Text, Game.lblWname.Text, Game.LblNName.Text, Game.LblEName.Text}, Iz.EqualTo({Settings.PName, Settings.Wname, Settings.NName, Settings.Ename}))
    End Sub
End Class
