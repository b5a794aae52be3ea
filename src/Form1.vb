' A Windows Forms window that keeps a list of games, each holding named cheats, in one database
' file that is loaded when the form opens and written back when it closes. Every handler works on
' root 0: each table is a game and each entry is a cheat, with the cheat's text kept in Value(0)
' and Value(1). The selected table name and entry name are kept in two shared fields. Each button
' checks those fields before acting, and choosing a game clears the cheat choice. One button
' writes the chosen game's cheats to a text file.
Imports System.IO
Imports NDSGBA_Cheat_Maker.Dranevex.DranevexDatabase.DBRoot.DBTable

Public Class Form1

    ''' <summary>
    ''' Every handler reaches through Roots(0), which Form1_Load either loads from the file or
    ''' creates before any button can be clicked.
    ''' </summary>
    Public Database As New Dranevex.DranevexDatabase
    ''' <summary>
    ''' Set when the form is constructed, so the file sits in whatever directory was current at that
    ''' moment.
    ''' </summary>
    Public DBLocation As String = Directory.GetCurrentDirectory & "\Cheats.db"
    ''' <summary>
    ''' The two selection fields start as Nothing, and VB string comparison treats Nothing as equal
    ''' to "", so the &lt;&gt; "" checks read either value as no selection.
    ''' </summary>
    Public CurrentSection As String
    Public CurrentCheatSelection As String

    Private Sub UpdateGameList()
        lbGames.Items.Clear()
        ' Tables are listed in stored order, so MoveTableUp and MoveTableDown show their effect
        ' only through this full re-listing.
        For i As Integer = 0 To Database.Roots(0).Tables.Count - 1
            lbGames.Items.Add(Database.Roots(0).Tables(i).Name)
        Next
    End Sub

    Private Sub UpdateCheatList()
        lbCheats.Items.Clear()
        ' The list index i equals the entry index, which lbCheats_SelectedIndexChanged relies on
        ' to map a clicked row back to its entry.
        For i As Integer = 0 To Database.Roots(0).GetTable(CurrentSection).Entries.Count - 1
            ' Entry names may hold Chr(1), which is shown as a space here, so the lookup key
            ' CurrentCheatSelection is read from the entry at the chosen index, not the listed text.
            lbCheats.Items.Add(Database.Roots(0).GetTable(CurrentSection).Entries(i).Name.Replace(Chr(1), " "))
        Next
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This is the only place the database is written, so every change made in a session stays
        ' in memory until the form closes.
        Database.SaveToFile(DBLocation)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If File.Exists(DBLocation) Then
            Database.LoadFromFile(DBLocation)
            UpdateGameList()
        Else
            ' With no file, an empty root is made so that Roots(0) exists for every later call.
            Database.AddRoot("CheatEntries")
            UpdateGameList()
        End If
    End Sub

    Private Sub btnAddGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddGame.Click
        ' InputBox gives "" when cancelled, and a game named "" could never be chosen again.
        Dim GameName As String = InputBox("Game Name:")
        If GameName <> "" Then Database.Roots(0).AddTable(GameName)
        UpdateGameList()
    End Sub

    Private Sub lbGames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbGames.SelectedIndexChanged
        If lbGames.SelectedIndex > -1 Then
            ' Listed text is the exact table name, because UpdateGameList adds names unchanged.
            CurrentSection = lbGames.SelectedItem.ToString
            ' A cheat chosen in the previous game must not be looked up in this one.
            CurrentCheatSelection = ""
            UpdateCheatList()
        End If
    End Sub

    Private Sub btnAddCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCode.Click
        If CurrentSection <> "" Then
            ' The cheat list is rebuilt after the dialog closes, so any entry it added appears.
            Form2.ShowDialog()
            UpdateCheatList()
        Else
            MsgBox("No Game selected.")
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If CurrentCheatSelection <> "" Then
            Form3.GameName = CurrentSection
            Form3.CheatName = CurrentCheatSelection
            ' Form3 receives the game and cheat names plus the current name and Value(1), and
            ' FormatCode runs on that text before the dialog opens.
            Form3.TextBox1.Text = Database.Roots(0).GetTable(CurrentSection).GetEntry(CurrentCheatSelection).Name
            Form3.TextBox2.Text = Database.Roots(0).GetTable(CurrentSection).GetEntry(CurrentCheatSelection).Value(1)
            Form3.FormatCode()
            Form3.ShowDialog()
            UpdateCheatList()
            ' Clearing the list sets SelectedIndex to -1, which the selection handler ignores, so
            ' the old name must be cleared here by hand.
            CurrentCheatSelection = ""
        Else
            MsgBox("No Cheat selected.")
        End If
    End Sub

    Private Sub lbCheats_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbCheats.SelectedIndexChanged
        If lbCheats.SelectedIndex > -1 Then
            CurrentCheatSelection = Database.Roots(0).GetTable(CurrentSection).Entries(lbCheats.SelectedIndex).Name
        End If
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        If CurrentCheatSelection <> "" Then
            Database.Roots(0).GetTable(CurrentSection).DeleteEntry(CurrentCheatSelection)
            UpdateCheatList()
            CurrentCheatSelection = ""
        Else
            MsgBox("No Cheat selected.")
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If CurrentSection <> "" Then
            ' lbCheats is emptied directly afterwards, because UpdateCheatList would look up the
            ' table just deleted.
            Database.Roots(0).DeleteTable(CurrentSection)
            UpdateGameList()
            lbCheats.Items.Clear()
            CurrentSection = ""
            CurrentCheatSelection = ""
        Else
            MsgBox("No Game selected.")
        End If
    End Sub

    Private Sub btnCreateCht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCht.Click
        If CurrentSection <> "" Then
            ' The dialog keeps the last file name, so it is taken only when the user chose Save.
            Dim FileName As String = If(SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK, SaveFileDialog1.FileName, "")
            If FileName <> "" Then
                ' False overwrites any existing file.
                Dim writer As New StreamWriter(FileName, False)
                For Each Cheat As DBEntry In Database.Roots(0).GetTable(CurrentSection).Entries
                    ' An entry with Value(0) "A", name "B" and Value(1) "C" is written as the line
                    ' "A B", then "C", then an empty line. The empty line appears because
                    ' WriteLine also adds a line break after ControlChars.NewLine. Names are
                    ' written raw, so Chr(1) is not replaced here.
                    writer.WriteLine(Cheat.Value(0) & " " & Cheat.Name)
                    writer.WriteLine(Cheat.Value(1) & ControlChars.NewLine)
                Next
                writer.Close()
            End If
        Else
            MsgBox("No Game selected.")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If CurrentSection <> "" Then
            ' CurrentSection keeps the name, so repeated clicks keep moving the same game even
            ' though the rebuilt list shows no selection.
            Database.Roots(0).MoveTableUp(CurrentSection)
            UpdateGameList()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If CurrentSection <> "" Then
            Database.Roots(0).MoveTableDown(CurrentSection)
            UpdateGameList()
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If CurrentCheatSelection <> "" Then
            ' As with games, the entry is moved by name, so repeated clicks keep moving the same
            ' cheat.
            Database.Roots(0).GetTable(CurrentSection).MoveEntryUp(CurrentCheatSelection)
            UpdateCheatList()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If CurrentCheatSelection <> "" Then
            Database.Roots(0).GetTable(CurrentSection).MoveEntryDown(CurrentCheatSelection)
            UpdateCheatList()
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        MsgBox("Click Make CHT File to produce a compatible cheat file." & Environment.NewLine & "Copyright 2010 by John Sample (jsample)")
    End Sub
End Class
