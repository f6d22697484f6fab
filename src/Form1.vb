' Runs a rule-based chat window: each line the user enters is normalized, answered from built-in
' rules or from a text file named after the normalized line, and added to a list box with the
' reply. When no rule or file matches, a three-step exchange through ResponseQuest asks whether
' the user knows the answer and then saves their next line as that file. Both the enter button and
' the Enter key route through EnterText, and the Load handler creates the response folder under
' the user profile that the lookups and saves rely on.
Imports System.IO
Public Class Form1
    'Randomization
    Dim ResponseQuest As Integer = 0
    Dim ResponseFile As String = ""
    Dim random As Random = New Random
    ''' <summary>
    ''' Picks one .txt file path at random from the folder. With no .txt files, files.Length is 0,
    ''' random.Next(0, 0) returns 0, and indexing the empty array throws.
    ''' </summary>
    Function GetRandomTXTFromPath(ByVal folderPath As String) As String
        Dim files = Directory.GetFiles(folderPath, "*.txt")
        Return files(random.Next(0, files.Length))
    End Function
    'Local Text backend
    Dim dayending As String = ""
    Dim monthname As String = ""
    Public message As String = ""
    ''' <summary>
    ''' Works as a state machine on ResponseQuest: 0 answers normally, 1 waits for a yes/no on
    ''' whether the user knows the reply, and any other value (2) saves the entered line as the
    ''' reply. ResponseFile is set in state 0 and kept through later calls so state 2 writes to the
    ''' same key.
    ''' </summary>
    Sub EnterText()
        ListBox1.Items.Add("You:    " & TextBox1.Text)
        ' Each rewrite below matches only when followed by a space, so "WHAT IS THE TIME" becomes
        ' "WHATS THE TIME", but a trailing "WHAT IS" is left alone.
        If ResponseQuest = 0 Then
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, ".", "")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, ",", "")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "!", "")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "?", "")
            ' Drops any run of non-letters that ends in a space, e.g. "2 CATS" becomes "CATS"; the
            ' apostrophe in "I'M " survives because it is followed by a letter.
            TextBox1.Text = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "[^A-Za-z]+ ", System.String.Empty)
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "THANK YOU ", "THANKS ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "WHAT IS ", "WHATS ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "WHAT'S ", "WHATS ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "I AM ", "IM ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "I'M ", "IM ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "DO NOT ", "DONT ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "DON'T ", "DONT ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "WHO IS ", "WHOS ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "WHO'S ", "WHOS ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "WHERE IS ", "WHERES ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "WHERE'S ", "WHERES ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "THAT IS ", "THATS ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "THAT'S ", "THATS ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "YOU ARE ", "YOURE ")
            TextBox1.Text = Replace(TextBox1.Text.ToUpper, "YOU'RE ", "YOURE ")
            ' Strips characters that cannot appear in a file name, plus line breaks, because the
            ' result becomes ResponseFile and so the file name for lookup and save.
            TextBox1.Text = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "[\\/:*?""<>|\r\n]", "", System.Text.RegularExpressions.RegexOptions.Singleline)
            ResponseFile = TextBox1.Text
            ' InStr is 1-based, so a result of 1 means the text starts with the phrase. Example:
            ' "DID YOU KNOW THAT I AM TALL" was already rewritten to "...THAT IM TALL", is cut to
            ' "IM TALL", lowercased, and turned into "you're tall".
            If InStr(1, TextBox1.Text, "DID YOU KNOW") = 1 Then
                TextBox1.Text = Replace(TextBox1.Text.ToUpper, "DID YOU KNOW THAT ", "")
                TextBox1.Text = Replace(TextBox1.Text.ToUpper, "DID YOU KNOW ", "")
                TextBox1.Text = TextBox1.Text.ToLower()
                TextBox1.Text = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "\bi ", "you ")
                TextBox1.Text = Replace(TextBox1.Text, "whats ", "what's ")
                TextBox1.Text = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "\bim ", "you're ")
                TextBox1.Text = Replace(TextBox1.Text, "dont ", "don't ")
                ListBox1.Items.Add("Chatia: I never knew that " & TextBox1.Text & "!")
                message = "I never knew that " & TextBox1.Text & "!"
            ElseIf TextBox1.Text = "WHATS THE TIME" Then
                ListBox1.Items.Add("Chatia: It's currently " & Now.Hour.ToString & ":" & Now.Minute.ToString("00") & ".")
                message = "It's currently " & Now.Hour.ToString & ":" & Now.Minute.ToString("00") & "."
            ElseIf TextBox1.Text = "WHATS THE DATE" Then
                ' Days 11 to 13 must be checked before the last-digit tests, or 11, 12 and 13
                ' would get "st", "nd" and "rd"; 21 still gets "st" and 23 gets "rd".
                If Now.Day >= 11 And Now.Day <= 13 Then
                    dayending = "th"
                ElseIf Now.Day.ToString.EndsWith("1") Then
                    dayending = "st"
                ElseIf Now.Day.ToString.EndsWith("2") Then
                    dayending = "nd"
                ElseIf Now.Day.ToString.EndsWith("3") Then
                    dayending = "rd"
                Else
                    dayending = "th"
                End If
                ' Month is compared as text, so "1" to "12" map to names.
                If Now.Month.ToString = "1" Then
                    monthname = "January"
                ElseIf Now.Month.ToString = "2" Then
                    monthname = "February"
                ElseIf Now.Month.ToString = "3" Then
                    monthname = "March"
                ElseIf Now.Month.ToString = "4" Then
                    monthname = "April"
                ElseIf Now.Month.ToString = "5" Then
                    monthname = "May"
                ElseIf Now.Month.ToString = "6" Then
                    monthname = "June"
                ElseIf Now.Month.ToString = "7" Then
                    monthname = "July"
                ElseIf Now.Month.ToString = "8" Then
                    monthname = "August"
                ElseIf Now.Month.ToString = "9" Then
                    monthname = "September"
                ElseIf Now.Month.ToString = "10" Then
                    monthname = "October"
                ElseIf Now.Month.ToString = "11" Then
                    monthname = "November"
                ElseIf Now.Month.ToString = "12" Then
                    monthname = "December"
                End If
                ListBox1.Items.Add("Chatia: It's " & Now.DayOfWeek.ToString & " the " & Now.Day.ToString & dayending & " of " & monthname & ", " & Now.Year.ToString & " today.")
                message = "It's " & Now.DayOfWeek.ToString & " the " & Now.Day.ToString & dayending & " of " & monthname & ", " & Now.Year.ToString & " today."
            Else
                Try
                    ' Opening the file fails when no file matches the normalized line, and any
                    ' such exception sends control to the Catch branch.
                    Using sr As New StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\ZenbeFen Chatia\" & ResponseFile & ".txt")
                        Dim response As String = sr.ReadToEnd
                        ListBox1.Items.Add("Chatia: " & response)
                        message = response
                    End Using
                Catch
                    ' A failed lookup starting with "MY NAME IS " or "IM " is treated as an
                    ' introduction; "IM JOHN SMITH" becomes "John Smith" via proper case.
                    If InStr(1, TextBox1.Text, "MY NAME IS ") = 1 Or InStr(1, TextBox1.Text, "IM ") = 1 Then
                        TextBox1.Text = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text.ToUpper, "^MY NAME IS ", "")
                        TextBox1.Text = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text.ToUpper, "^IM ", "")
                        ListBox1.Items.Add("Chatia: Nice to meet you, " & StrConv(TextBox1.Text, vbProperCase) & "!")
                        message = "Chatia: Nice to meet you, " & StrConv(TextBox1.Text, vbProperCase) & "!"
                    Else
                        ListBox1.Items.Add("Chatia: I don't know what you said then. Do you know the response?")
                        message = "I don't know what you said then. Do you know the response?"
                        ' Moves to state 1 so the user's next line is read as a yes/no answer
                        ' rather than a new question.
                        ResponseQuest = 1
                    End If
                End Try
            End If
        ElseIf ResponseQuest = 1 Then
            ' Only these four exact answers advance to state 2; anything else, including an empty
            ' line, returns to state 0 without saving.
            TextBox1.Text = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "[^A-Za-z]+ ", System.String.Empty)
            If TextBox1.Text.ToUpper = "YES" Or TextBox1.Text.ToUpper = "YEP" Or TextBox1.Text.ToUpper = "OF COURSE" Or TextBox1.Text.ToUpper = "I DO" Then
                ResponseQuest = 2
                ListBox1.Items.Add("Chatia: What is the response, then?")
                message = "What is the response, then?"
            Else
                ListBox1.Items.Add("Chatia: OK. Nevermind.")
                message = "OK. Nevermind."
                ResponseQuest = 0
            End If
        Else
            ' Passing False overwrites any existing file, so teaching a reply for the same key
            ' replaces the old one. The text is saved as typed, while the file name comes from the
            ' normalized line in ResponseFile.
            Using savefile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\ZenbeFen Chatia\" & ResponseFile.ToUpper & ".txt", False)
                savefile.Write(TextBox1.Text)
            End Using
            ListBox1.Items.Add("Chatia: Thank you. I will remember that response in the future.")
            message = "Thank you. I will remember that response in the future."
            ResponseQuest = 0
        End If
        ' Clears and refocuses the input box, then scrolls the list so the newest line is visible.
        TextBox1.Text = ""
        TextBox1.Focus()
        ListBox1.TopIndex = ListBox1.Items.Count - 1
    End Sub
    'Menus
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call EnterText()
    End Sub

    ''' <summary>
    ''' Enter in the input box behaves the same as clicking the button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call EnterText()
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CreateDirectory does nothing if the folder already exists, so this runs safely on every
        ' start.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\ZenbeFen Chatia")
        Dim w, h As Integer
        w = My.Computer.Screen.Bounds.Width
        h = My.Computer.Screen.Bounds.Height
        Me.Width = w
        ' Fills the screen width and all but 30 pixels of its height, anchored at the top-left
        ' corner.
        Me.Height = h - 30
        Me.Location = New Point(0, 0)
        TextBox1.Focus()
    End Sub


    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click
        ListBox1.Items.Clear()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub
    Private Sub OpenFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFolderToolStripMenuItem.Click
        System.Diagnostics.Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\ZenbeFen Chatia")
    End Sub
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        ' The menu is shown first and then moved to the current mouse position.
        ContextMenuStrip1.Show()
        ContextMenuStrip1.Location = MousePosition
    End Sub
End Class
