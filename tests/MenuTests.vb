''' <summary>
''' Drives the table's menu items by clicking them, then checks what they show and what they change
''' in the saved user settings. Each test queues its replies in Answers before the click, and the
''' base class's timer uses them in order on the dialogs the click opens. When Answers is empty
''' afterwards, every queued dialog appeared. Settings.Reload re-reads the stored values, so the
''' assertions after it check what was persisted, not only what sits in memory.
''' </summary>
Public Class MenuTests
    Inherits TableTest

    <Test>
    Public Sub ChangeNamesSavesTheTypedNameAndShowsItOnTheSeat()
        ' Each tuple pairs a name menu item with the settings key its typed name is built from and
        ' with the seat label that should show it, so every seat gets a distinct name such as "Zed
        ' Wname".
        Dim Items = {(Game.EnterYourNameToolStripMenuItem, "PName", Game.LblSname), (Game.EnterWestNameToolStripMenuItem, "Wname", Game.lblWname),
                     (Game.EnterNorthNameToolStripMenuItem, "NName", Game.LblNName), (Game.EnterEastNameToolStripMenuItem, "Ename", Game.LblEName)}
        For Each Item In Items
            ' Each menu item opens two dialogs: Yes answers the first prompt, and the second gets
            ' the name typed into its text box before OK.
            Answers.Enqueue({"Yes"})
            Answers.Enqueue({"OK", "Zed " & Item.Item2})
            Item.Item1.PerformClick()
            Assert.That(Item.Item3.Text, Iz.EqualTo("Zed " & Item.Item2))
        Next
        ' A No to the first prompt must leave the four saved names as they were, which the reload
        ' below confirms.
        Answers.Enqueue({"No"})
        Game.EnterYourNameToolStripMenuItem.PerformClick()
        Settings.Reload()
        Assert.That({Settings.PName, Settings.Wname, Settings.NName, Settings.Ename}, Iz.EqualTo({"Zed PName", "Zed Wname", "Zed NName", "Zed Ename"}))
        ' Nine replies were queued (two for each of four seats plus the final No), and an empty
        ' queue shows each was used.
        Assert.That(Answers, Iz.Empty)
    End Sub

    <Test>
    Public Sub SavingOneNameKeepsTheOtherSeatsAtTheirDefaults()
        ' Under Mono the settings file is where its own provider puts it, not where OpenExeConfiguration says.
        Dim Provider As Type = GetType(Configuration.ApplicationSettingsBase).Assembly.GetType("System.Configuration.CustomizableFileSettingsProvider")
        ' Deleting the user settings file and reloading puts all four names back to their defaults
        ' before one name is saved.
        IO.File.Delete(CStr(Provider.GetProperty("UserLocalFullPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)))
        Settings.Reload()
        Answers.Enqueue({"Yes"})
        Answers.Enqueue({"OK", "Ann"})
        Game.EnterYourNameToolStripMenuItem.PerformClick()
        Settings.Reload()
        ' Only PName changes, and the other three seats keep their default names West, North and
        ' East.
        Assert.That({Settings.PName, Settings.Wname, Settings.NName, Settings.Ename}, Iz.EqualTo({"Ann", "West", "North", "East"}))
    End Sub

    <Test>
    Public Sub NumberWonLostNamesEachSeatWithItsWins()
        ' Distinct counts 1 to 4 make it show if a seat's wins were printed against the wrong
        ' name.
        Settings.NGWS = 1 : Settings.NGWW = 2 : Settings.NGWN = 3 : Settings.NGWE = 4
        Dim Wins As String = "Number of games won by each player: " & Settings.PName & " you have won 1 " & Settings.Wname & " has won 2 " & Settings.NName & " has won 3 " & Settings.Ename & " has won 4"
        Game.NumberWonLostToolStripMenuItem.PerformClick()
        Assert.That(Seen, Has.Some.StartsWith(Wins))
        ' The Game Statistics key, F4, shows them too.
        Seen.Clear()
        ' &H100 is the Win32 WM_KEYDOWN message, and PreProcessMessage returning True means the
        ' form took F4 as a shortcut.
        Dim KeyDown As Message = Message.Create(Game.Handle, &H100, New IntPtr(Keys.F4), IntPtr.Zero)
        Assert.That(Game.PreProcessMessage(KeyDown))
        Assert.That(Seen, Has.Some.StartsWith(Wins))
    End Sub

    <Test>
    Public Sub DeleteStatisticsClearsTheWinsOnlyOnYes()
        ' After No the in-memory counts stay as they are; after Yes all four must be zero, and the
        ' reload checks that the zeros were saved.
        Settings.NGWS = 1 : Settings.NGWW = 2 : Settings.NGWN = 3 : Settings.NGWE = 4
        Answers.Enqueue({"No"})
        Game.DeleteStatisticsToolStripMenuItem.PerformClick()
        Assert.That({Settings.NGWS, Settings.NGWW, Settings.NGWN, Settings.NGWE}, Iz.EqualTo({1, 2, 3, 4}))
        Answers.Enqueue({"Yes"})
        Game.DeleteStatisticsToolStripMenuItem.PerformClick()
        Settings.Reload()
        Assert.That({Settings.NGWS, Settings.NGWW, Settings.NGWN, Settings.NGWE}, Iz.All.EqualTo(0))
    End Sub

    <Test>
    Public Sub HelpShowsTheRulesAndCloses()
        ' The help dialog closes with a Close button rather than OK, so the answer names it.
        Answers.Enqueue({"Close"})
        Game.AgonyHelpToolStripMenuItem.PerformClick()
        Assert.That(Seen, Has.Some.StartsWith("Agony Help: ").And.Contains("seven cards"))
        Assert.That(Answers, Iz.Empty)
    End Sub

    <Test>
    Public Sub AboutShowsTheProductAndVersion()
        Answers.Enqueue({"OK"})
        Game.AboutToolStripMenuItem1.PerformClick()
        ' The expected version is read from the table's own assembly, so the dialog must show the
        ' version of the code under test.
        Assert.That(Seen, Has.Some.StartsWith("About Agony: ").And.Contains("Version " & GetType(Agony.Table).Assembly.GetName().Version.ToString()).And.EndsWith(" Agony"))
        Assert.That(Answers, Iz.Empty)
    End Sub

    <Test>
    Public Sub ExitAnsweredNoKeepsTheTableOpen()
        ' A No to the leave prompt must keep the table shown and undisposed.
        Answers.Enqueue({"No"})
        Game.ExitToolStripMenuItem1.PerformClick()
        Assert.That(Seen, Has.Some.Contains("are you sure you want to leave the game?"))
        Assert.That(Game.Visible And Not Game.IsDisposed)
    End Sub
End Class
