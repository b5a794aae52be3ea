Public Class Form3

    Public GameName As String
    Public CheatName As String

    ''' <summary>
    ''' Lays out TextBox2's code as the .cht reader wants it: what is not a hex digit is dropped,
    ''' and each sixteen digits make an upper-case line of eight digits, a space and eight digits.
    ''' A last group shorter than sixteen digits stays as it is on the last line.
    ''' </summary>
    Public Sub FormatCode()
        Dim Digits As String = ""
        For Each Digit As Char In TextBox2.Text.ToUpper()
            If Uri.IsHexDigit(Digit) Then Digits &= Digit
        Next
        Dim Lines As New List(Of String)
        For i As Integer = 0 To Digits.Length - 1 Step 16
            Dim Code As String = Digits.Substring(i, Math.Min(16, Digits.Length - i))
            If Code.Length = 16 Then Code = Code.Insert(8, " ")
            Lines.Add(Code)
        Next
        TextBox2.Text = String.Join(ControlChars.NewLine, Lines)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        With Form1.Database.Roots(0).GetTable(GameName).GetEntry(CheatName)
            .Name = TextBox1.Text
            .Value(1) = TextBox2.Text
        End With
        Me.Close()
    End Sub
End Class
