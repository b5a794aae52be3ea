Imports NDSGBA_Cheat_Maker

''' <summary>
''' Form1's jobs, done as a user does them: the program starts through its own
''' entry point in a new folder, each step clicks a button of the main window, and a timer
''' answers the dialog that the click opens.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own empty temporary folder.
    ''' Both Starts in ClosingSavesTheDatabaseForTheNextStart share it, which is how the second run
    ''' sees the first run's games.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Holds every timer that Later starts, so Start can stop any whose action never ran.
    ''' </summary>
    Private ReadOnly Timers As New List(Of Timer)
    ''' <summary>
    ''' A code already laid out as eight digits, a space and eight digits on two lines, so it must
    ''' come back unchanged.
    ''' </summary>
    Private Const TwoLines As String = "12345678 00000001" & ControlChars.NewLine & "12345679 00000002"

    ' Starts the program in Folder, runs Steps on its main window, then closes the window.
    Private Sub Start(ByVal Steps As Action(Of Form1))
        Directory.SetCurrentDirectory(Folder)
        Dim Failure As Exception = Nothing
        ' Scheduled before the program starts, because the WinForms timer ticks only once the
        ' program's message loop runs; Steps then run on the UI thread with the main window open.
        Later(Sub()
            Dim Main As Form1 = Application.OpenForms("Form1")
            Try
                Steps(Main)
            Catch Exception As Exception
                Failure = Exception
            End Try
            ' Closing the main window ends its message loop, so the Invoke below returns;
            ' ClosingSavesTheDatabaseForTheNextStart expects the database to be saved by this
            ' point.
            Main.Close()
        End Sub)
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        ' A failed step leaves its dialog's answer waiting; it must not answer the next test.
        Timers.ForEach(Sub(Timer) Timer.Stop())
        ' ExceptionDispatchInfo rethrows the failure with its original stack, so a failed
        ' assertion fails the test as itself rather than wrapped.
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Private Sub Later(ByVal Action As Action)
        ' The 300 ms delay gives a click time to open its dialog. A tick is handled by whichever
        ' message loop is running, including a modal dialog's.
        Dim Timer As New Timer With {.Interval = 300}
        Timers.Add(Timer)
        AddHandler Timer.Tick, Sub()
            ' Stopped first so the action runs once, even when it opens a modal dialog whose loop
            ' would keep the timer ticking.
            Timer.Stop()
            Action()
        End Sub
        Timer.Start()
    End Sub

    ' Clicks the named button of the main window; Answer is given the dialog that the click opens.
    Private Sub Click(ByVal Main As Form1, ByVal Name As String, Optional ByVal Answer As Action(Of Form) = Nothing)
        ' Scheduled before the click, because clicking a button that shows a modal dialog returns
        ' only after the dialog closes. When the timer fires, the newest form, the last in
        ' OpenForms, is taken as that dialog.
        If Answer IsNot Nothing Then Later(Sub() Answer(Application.OpenForms(Application.OpenForms.Count - 1)))
        CType(Main.Controls(Name), Button).PerformClick()
    End Sub

    ' Clicks the named button and returns what its message box said (Mono's box keeps it in msgbox_text).
    Private Function Message(ByVal Main As Form1, ByVal Name As String) As String
        Dim Said As String = Nothing
        Click(Main, Name, Sub(Box)
            Box.Close()
            ' The ?. leaves Said as Nothing when the box has no such field, so the caller's
            ' Assert.Equal fails instead of throwing.
            Said = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Box)
        End Sub)
        Return Said
    End Function

    ' Types Text into the dialog's first empty box of that kind and presses its default button.
    Private Shared Sub Type(Of T As Control)(ByVal Dialog As Form, ByVal Text As String)
        ' First throws when no box of kind T is empty, and the dialog must have an AcceptButton;
        ' either failure ends the step as a test failure.
        Dialog.Controls.OfType(Of T)().First(Function(Box) Box.Text = "").Text = Text
        Dialog.AcceptButton.PerformClick()
    End Sub

    Private Sub AddGame(ByVal Main As Form1, ByVal Name As String)
        Click(Main, "btnAddGame", Sub(Box) Type(Of TextBox)(Box, Name))
    End Sub

    ' What the last Add new code dialog held when it opened.
    Private Opened As String

    Private Sub AddCheat(ByVal Main As Form1, ByVal Name As String, ByVal CodeType As String, ByVal Code As String)
        Click(Main, "btnAddCode", Sub(Dialog)
            ' Read before anything is typed. Form2 clears both text boxes and selects the first
            ' code type each time it becomes visible, so after an earlier cheat this holds only
            ' that type name.
            Opened = Dialog.Controls("TextBox1").Text & Dialog.Controls("ComboBox1").Text & Dialog.Controls("TextBox2").Text
            Dialog.Controls("TextBox1").Text = Name
            CType(Dialog.Controls("ComboBox1"), ComboBox).SelectedItem = CodeType
            Dialog.Controls("TextBox2").Text = Code
            ' btnAdd adds the entry to the first root's table named Form1.CurrentSection, then
            ' closes the dialog.
            CType(Dialog.Controls("btnAdd"), Button).PerformClick()
        End Sub)
    End Sub

    Private Shared Function Games(ByVal Main As Form1) As ListBox
        Return Main.Controls("lbGames")
    End Function

    Private Shared Function Cheats(ByVal Main As Form1) As ListBox
        Return Main.Controls("lbCheats")
    End Function

    Private Shared Function Listed(ByVal List As ListBox) As String
        ' Joins the items with "|", so an empty list gives an empty string and the item order is
        ' part of every comparison.
        Return String.Join("|", List.Items.Cast(Of String)())
    End Function

    <Fact>
    Public Sub StartOpensTheMainWindowOnANewDatabase()
        Start(Sub(Main)
            Assert.True(Main.Visible)
            Assert.Equal(0, Games(Main).Items.Count)
            Assert.NotNull(CType(Main.Controls("Button3"), Button).Image)
            Assert.Equal("CheatEntries", Main.Database.Roots.Single().Name)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddGameListsIt()
        Start(Sub(Main)
            AddGame(Main, "Metroid Fusion")
            Click(Main, "btnAddGame", Sub(Box) Box.Close())
            Assert.Equal("Metroid Fusion", Listed(Games(Main)))
        End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAGameListsItsCheats()
        Start(Sub(Main)
            AddGame(Main, "A")
            AddGame(Main, "B")
            ' Setting SelectedIndex in code raises the same change event that a user's choice
            ' does, and the cheat list is expected to follow it.
            Games(Main).SelectedIndex = 0
            AddCheat(Main, "Infinite HP", "PAR_v1", "1")
            Games(Main).SelectedIndex = 1
            Assert.Equal("", Listed(Cheats(Main)))
            Games(Main).SelectedIndex = 0
            Assert.Equal("Infinite HP", Listed(Cheats(Main)))
        End Sub)
    End Sub

    <Fact>
    Public Sub AddCheatNeedsAGameAndAppendsTheCheat()
        Start(Sub(Main)
            Assert.Equal("No Game selected.", Message(Main, "btnAddCode"))
            AddGame(Main, "Game")
            Games(Main).SelectedIndex = 0
            AddCheat(Main, "Infinite HP", "gameshark_v3", TwoLines)
            AddCheat(Main, "Max Money", "PAR_v1", "3")
            Assert.Equal("gameshark_v1", Opened)
            Assert.Equal("Infinite HP|Max Money", Listed(Cheats(Main)))
            ' The code is stored as typed, line break included, because Add new code does not lay
            ' it out.
            Assert.Equal({"gameshark_v3", TwoLines}, Main.Database.Roots(0).GetTable("Game").GetEntry("Infinite HP").Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub EditCheatLaysOutTheCodeAndSavesNameAndCode()
        Start(Sub(Main)
            Assert.Equal("No Cheat selected.", Message(Main, "btnEdit"))
            AddGame(Main, "Game")
            Games(Main).SelectedIndex = 0
            ' FormatCode drops the spaces and the z's and upper-cases the rest. The 34 hex digits
            ' left make 0200A1B2000003E7, 0200A1B4000003E7 and a short 12, and the first two are
            ' split after eight digits.
            AddCheat(Main, "Infinite HP", "PAR_v3", "0200a1b2 000003e7 0200A1B4000003E7 zz12")
            Cheats(Main).SelectedIndex = 0
            Dim Shown As String = Nothing
            Click(Main, "btnEdit", Sub(Dialog)
                Shown = Dialog.Controls("TextBox1").Text & "|" & Dialog.Controls("TextBox2").Text
                Dialog.Controls("TextBox1").Text = "Infinite HP (P1)"
                ' btnSave finds the entry by its old name, then writes the new name and TextBox2;
                ' Value(0) keeps PAR_v3.
                CType(Dialog.Controls("btnSave"), Button).PerformClick()
            End Sub)
            Dim Laid As String = "0200A1B2 000003E7" & ControlChars.NewLine & "0200A1B4 000003E7" & ControlChars.NewLine & "12"
            Assert.Equal("Infinite HP|" & Laid, Shown)
            Assert.Equal("Infinite HP (P1)", Listed(Cheats(Main)))
            Assert.Equal({"PAR_v3", Laid}, Main.Database.Roots(0).GetTable("Game").GetEntry("Infinite HP (P1)").Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub ClosingADialogWithoutItsButtonChangesNothing()
        Start(Sub(Main)
            AddGame(Main, "Game")
            Games(Main).SelectedIndex = 0
            AddCheat(Main, "Infinite HP", "PAR_v1", "1")
            Cheats(Main).SelectedIndex = 0
            ' Form2 adds only in btnAdd's handler and Form3 saves only in btnSave's, so a plain
            ' Close must leave the name and the code as they were.
            For Each Name As String In {"btnAddCode", "btnEdit"}
                Click(Main, Name, Sub(Dialog)
                    Dialog.Controls("TextBox1").Text = "Other"
                    Dialog.Close()
                End Sub)
            Next
            Assert.Equal("Infinite HP", Listed(Cheats(Main)))
            Assert.Equal({"PAR_v1", "1"}, Main.Database.Roots(0).GetTable("Game").GetEntry("Infinite HP").Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteCheatRemovesTheChosenOne()
        Start(Sub(Main)
            Assert.Equal("No Cheat selected.", Message(Main, "button1"))
            AddGame(Main, "Game")
            Games(Main).SelectedIndex = 0
            AddCheat(Main, "A", "PAR_v1", "1")
            AddCheat(Main, "B", "PAR_v1", "2")
            Cheats(Main).SelectedIndex = 0
            Click(Main, "button1")
            Assert.Equal("B", Listed(Cheats(Main)))
            ' A name holding Chr(1) is listed with a space but deleted under its own name.
            AddCheat(Main, "Max" & Chr(1) & "Money", "PAR_v1", "3")
            Cheats(Main).SelectedIndex = 1
            Click(Main, "button1")
            Assert.Equal("B", Listed(Cheats(Main)))
            ' A cheat chosen before another game is chosen is not deleted from that game.
            AddGame(Main, "Other")
            Games(Main).SelectedIndex = 1
            AddCheat(Main, "B", "PAR_v1", "2")
            Games(Main).SelectedIndex = 0
            Cheats(Main).SelectedIndex = 0
            ' Switching games must drop the cheat choice, so button1 reports none instead of
            ' deleting B from Other.
            Games(Main).SelectedIndex = 1
            Assert.Equal("No Cheat selected.", Message(Main, "button1"))
            Assert.Equal("B", Listed(Cheats(Main)))
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteGameRemovesItWithItsCheats()
        Start(Sub(Main)
            Assert.Equal("No Game selected.", Message(Main, "Button2"))
            AddGame(Main, "A")
            AddGame(Main, "B")
            Games(Main).SelectedIndex = 0
            AddCheat(Main, "Infinite HP", "PAR_v1", "1")
            Click(Main, "Button2")
            Assert.Equal("B", Listed(Games(Main)))
            Assert.Equal("", Listed(Cheats(Main)))
            Assert.Null(Main.Database.Roots(0).GetTable("A"))
        End Sub)
    End Sub

    <Fact>
    Public Sub MakeChtFileWritesEachCheatOfTheChosenGame()
        Dim Cht As String = Path.Combine(Folder, "game.cht")
        Start(Sub(Main)
            Assert.Equal("No Game selected.", Message(Main, "btnCreateCht"))
            AddGame(Main, "Game")
            Games(Main).SelectedIndex = 0
            AddCheat(Main, "Infinite HP", "gameshark_v3", TwoLines)
            AddCheat(Main, "Max Money", "PAR_v1", "12345680 000003E7")
            Click(Main, "btnCreateCht", Sub(Dialog) Type(Of ComboBox)(Dialog, Cht))
            ' Each cheat is written as a line with its code type and name, then its code lines,
            ' then an empty line.
            Assert.Equal({"gameshark_v3 Infinite HP", "12345678 00000001", "12345679 00000002", "",
                          "PAR_v1 Max Money", "12345680 000003E7", ""}, File.ReadAllLines(Cht))
            ' The dialog keeps the last file name; cancelling it must not write that file again.
            File.Delete(Cht)
            Click(Main, "btnCreateCht", Sub(Dialog) Dialog.Close())
            Assert.False(File.Exists(Cht))
        End Sub)
    End Sub

    <Fact>
    Public Sub ArrowsMoveGamesAndCheatsButNotPastTheEnds()
        Start(Sub(Main)
            For Each Name As String In {"A", "B", "C"}
                AddGame(Main, Name)
            Next
            Games(Main).SelectedIndex = 1
            ' B moves from index 1 to the top, and the second click moves nothing.
            Click(Main, "Button3")
            Click(Main, "Button3")
            Assert.Equal("B|A|C", Listed(Games(Main)))
            Games(Main).SelectedIndex = 1
            ' Button4 moves down: A goes from index 1 to the end, and the second click moves
            ' nothing.
            Click(Main, "Button4")
            Click(Main, "Button4")
            Assert.Equal("B|C|A", Listed(Games(Main)))
            For Each Name As String In {"A", "B", "C"}
                AddCheat(Main, Name, "PAR_v1", "1")
            Next
            Cheats(Main).SelectedIndex = 1
            ' Button6 moves the chosen cheat down and Button5 moves it up. B reaches the end; then
            ' it takes two clicks up to reach the front, and the third moves nothing.
            Click(Main, "Button6")
            Click(Main, "Button6")
            Assert.Equal("A|C|B", Listed(Cheats(Main)))
            For i As Integer = 1 To 3
                Click(Main, "Button5")
            Next
            Assert.Equal("B|A|C", Listed(Cheats(Main)))
        End Sub)
    End Sub

    <Fact>
    Public Sub AboutTellsHowToMakeAChtFile()
        Start(Sub(Main) Assert.StartsWith("Click Make CHT File", Message(Main, "Button7")))
    End Sub

    <Fact>
    Public Sub ClosingSavesTheDatabaseForTheNextStart()
        Start(Sub(Main)
            AddGame(Main, "First Game")
            AddGame(Main, "Second Game")
            Games(Main).SelectedIndex = 1
            AddCheat(Main, "Infinite HP", "gameshark_v3", TwoLines)
            AddCheat(Main, "Max Money", "PAR_v1", "3")
        End Sub)
        ' A second run in the same folder must show both games and the cheats, with their values
        ' in the order and form they had.
        Start(Sub(Main)
            Assert.Equal("First Game|Second Game", Listed(Games(Main)))
            Games(Main).SelectedIndex = 1
            Assert.Equal("Infinite HP|Max Money", Listed(Cheats(Main)))
            Assert.Equal({"gameshark_v3", TwoLines}, Main.Database.Roots.Single().GetTable("Second Game").GetEntry("Infinite HP").Value)
        End Sub)
    End Sub
End Class
