Namespace Dranevex

    ''' <summary>
    ''' The games-and-cheats database: each root holds tables (games), each table holds entries
    ''' (cheats). On disk it is a BinaryWriter stream of counts and length-prefixed strings, in
    ''' list order, so every string and every order comes back exactly as it was saved.
    ''' </summary>
    Public Class DranevexDatabase

        ''' <summary>
        ''' The order of this list is the order SaveToFile writes and LoadFromFile rebuilds, and
        ''' LoadFromFile empties it first.
        ''' </summary>
        Public Roots As New List(Of DBRoot)

        ''' <summary>
        ''' Appends without checking names, so duplicates are allowed. LoadFromFile uses it to
        ''' rebuild roots in file order and fills the returned root in place.
        ''' </summary>
        Public Function AddRoot(ByVal Name As String) As DBRoot
            Dim Root As New DBRoot With {.Name = Name}
            Roots.Add(Root)
            Return Root
        End Function

        ''' <summary>
        ''' Layout: an Int32 root count; then, per root, its name and an Int32 table count; per
        ''' table, its name and an Int32 entry count; per entry, its name, Value(0) and Value(1).
        ''' Strings use BinaryWriter's length-prefixed form, and File.Create replaces any existing
        ''' file.
        ''' </summary>
        Public Sub SaveToFile(ByVal Path As String)
            Using writer As New BinaryWriter(File.Create(Path))
                writer.Write(Roots.Count)
                For Each Root As DBRoot In Roots
                    writer.Write(Root.Name)
                    writer.Write(Root.Tables.Count)
                    For Each Table As DBRoot.DBTable In Root.Tables
                        writer.Write(Table.Name)
                        writer.Write(Table.Entries.Count)
                        For Each Entry As DBRoot.DBTable.DBEntry In Table.Entries
                            writer.Write(Entry.Name)
                            writer.Write(Entry.Value(0))
                            writer.Write(Entry.Value(1))
                        Next
                    Next
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Reads fields in the order SaveToFile writes them. Each For bound is read once, before
        ''' its body, so a count is consumed before the names it governs, and a count of 0 skips
        ''' that loop.
        ''' </summary>
        Public Sub LoadFromFile(ByVal Path As String)
            ' Roots is cleared before the file is opened, so a missing or unreadable file leaves
            ' the database empty rather than as it was.
            Roots.Clear()
            Using reader As New BinaryReader(File.OpenRead(Path))
                For r As Integer = 1 To reader.ReadInt32()
                    Dim Root As DBRoot = AddRoot(reader.ReadString())
                    For t As Integer = 1 To reader.ReadInt32()
                        Dim Table As DBRoot.DBTable = Root.AddTable(reader.ReadString())
                        For e As Integer = 1 To reader.ReadInt32()
                            Dim Entry As DBRoot.DBTable.DBEntry = Table.AddEntry(reader.ReadString())
                            Entry.Value(0) = reader.ReadString()
                            Entry.Value(1) = reader.ReadString()
                        Next
                    Next
                Next
            End Using
        End Sub

        ' Swaps Item with its neighbour By places away; nothing moves past either end of the list.
        Private Shared Sub Move(Of T)(ByVal Items As List(Of T), ByVal Item As T, ByVal By As Integer)
            ' IndexOf compares these class instances by reference. When GetTable or GetEntry found
            ' nothing, Item is Nothing, IndexOf gives -1 and nothing moves, as long as the list
            ' holds no Nothing.
            Dim Index As Integer = Items.IndexOf(Item)
            ' With three items, index 0 moved by -1 gives -1, and index 2 moved by 1 gives 3,
            ' equal to Count, so both stay in place.
            If Index < 0 OrElse Index + By < 0 OrElse Index + By >= Items.Count Then Exit Sub
            ' Every caller passes -1 or 1, so this swaps two adjacent items. The neighbour is
            ' written first while Item is still held in the parameter.
            Items(Index) = Items(Index + By)
            Items(Index + By) = Item
        End Sub

        Public Class DBRoot

            Public Name As String
            Public Tables As New List(Of DBTable)

            Public Function AddTable(ByVal Name As String) As DBTable
                Dim Table As New DBTable With {.Name = Name}
                Tables.Add(Table)
                Return Table
            End Function

            Public Function GetTable(ByVal Name As String) As DBTable
                ' Returns the first table with that name, or Nothing; with duplicate names the
                ' later tables cannot be reached by name.
                Return Tables.Find(Function(Table) Table.Name = Name)
            End Function

            Public Sub DeleteTable(ByVal Name As String)
                ' A missing name gives Remove(Nothing), which removes nothing when the list holds
                ' no Nothing; only the first match is removed.
                Tables.Remove(GetTable(Name))
            End Sub

            Public Sub MoveTableUp(ByVal Name As String)
                Move(Tables, GetTable(Name), -1)
            End Sub

            Public Sub MoveTableDown(ByVal Name As String)
                Move(Tables, GetTable(Name), 1)
            End Sub

            Public Class DBTable

                Public Name As String
                Public Entries As New List(Of DBEntry)

                Public Function AddEntry(ByVal Name As String) As DBEntry
                    Dim Entry As New DBEntry With {.Name = Name}
                    Entries.Add(Entry)
                    Return Entry
                End Function

                Public Function GetEntry(ByVal Name As String) As DBEntry
                    Return Entries.Find(Function(Entry) Entry.Name = Name)
                End Function

                Public Sub DeleteEntry(ByVal Name As String)
                    Entries.Remove(GetEntry(Name))
                End Sub

                Public Sub MoveEntryUp(ByVal Name As String)
                    Move(Entries, GetEntry(Name), -1)
                End Sub

                Public Sub MoveEntryDown(ByVal Name As String)
                    Move(Entries, GetEntry(Name), 1)
                End Sub

                Public Class DBEntry

                    Public Name As String
                    ''' <summary>Value(0) is the code type, Value(1) the code.</summary>
                    Public Value() As String = {"", ""}
                End Class
            End Class
        End Class
    End Class
End Namespace
