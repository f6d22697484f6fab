Imports System.Globalization
Imports System.Reflection

' Each test drives Form1 as a user does: text typed into TextBox1, Button1 clicked, ListBox1 read.
Public Class Form1Tests
    Implements IDisposable

    ' The test command points HOME at a new empty folder, so no test reads or writes the real profile.
    Shared ReadOnly Profile As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
    Shared ReadOnly Folder As String = Path.Combine(Profile, "ZenbeFen Chatia")
    ''' <summary>
    ''' xUnit builds a new test-class instance for each test, so each test gets its own window,
    ''' which Dispose then releases.
    ''' </summary>
    ReadOnly Chat As New Form1

    ''' <summary>
    ''' Runs once, before any Form1 is built, and stops the run unless the profile lies under the
    ''' temp path and the reply folder does not exist yet. The check happens only once for the whole
    ''' class, so replies taught in one test stay in the folder for later tests.
    ''' </summary>
    Shared Sub New()
        If Not Profile.StartsWith(Path.GetTempPath()) OrElse Directory.Exists(Folder) Then
            Throw New InvalidOperationException("Run the tests with HOME at a new temporary folder, as the README says.")
        End If
    End Sub

    Sub New()
        ' The form is shown so that its layout, sizing and focus exist before the tests check
        ' them.
        Chat.Show()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Chat.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the newest list line, which is Chatia's answer; the user's own line sits just before
    ''' it, at LastLine(2).
    ''' </summary>
    Function Send(text As String) As String
        Chat.TextBox1.Text = text
        Chat.Button1.PerformClick()
        Return LastLine()
    End Function

    ''' <summary>
    ''' back counts from the end: 1 is the newest item and 2 the one before it.
    ''' </summary>
    Function LastLine(Optional back As Integer = 1) As String
        Return CStr(Chat.ListBox1.Items(Chat.ListBox1.Items.Count - back))
    End Function

    Shared Sub Raise(handler As String, control As Control, e As EventArgs)
        ' Calls the protected On… method of Control through reflection, so a key press or label
        ' click reaches the form's handlers without any real input.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    <Fact>
    Sub WindowOpensSizedToTheScreenWithTheInputFocused()
        Assert.Equal(Screen.PrimaryScreen.Bounds.Width, Chat.Width)
        ' The expected height is the screen height less 30 pixels.
        Assert.Equal(Screen.PrimaryScreen.Bounds.Height - 30, Chat.Height)
        Assert.True(Chat.TextBox1.Focused)
    End Sub

    <Fact>
    Sub SendingAddsTheMessageClearsTheBoxAndShowsTheNewestLine()
        ' Twelve exchanges add enough lines that the list must scroll. The check below then
        ' confirms that the newest item's rectangle lies inside the visible area.
        For i = 1 To 12
            Send("What's the time?")
        Next
        Assert.Equal("You:    What's the time?", LastLine(2))
        Assert.Equal("", Chat.TextBox1.Text)
        Assert.True(Chat.ListBox1.ClientRectangle.Contains(Chat.ListBox1.GetItemRectangle(Chat.ListBox1.Items.Count - 1)))

        Chat.TextBox1.Text = "Did you know I'm tall"
        ' Pressing Enter in the box should send the message the same way Button1 does.
        Raise("OnKeyDown", Chat.TextBox1, New KeyEventArgs(Keys.Enter))
        Assert.Equal("You:    Did you know I'm tall", LastLine(2))
    End Sub

    <Fact>
    Sub AskingTheTimeGivesHoursAndZeroPaddedMinutes()
        ' The time is read before and after the send, and either reading is accepted, so a minute
        ' turning over during the call does not fail the test; "H:mm" gives, for example, 9:05.
        Dim before = Now
        Dim reply = Send("What's the time?")
        Assert.Contains(reply, {before, Now}.Select(Function(t) "Chatia: It's currently " & t.ToString("H:mm") & "."))
    End Sub

    <Fact>
    Sub AskingTheDateGivesWeekdayDayWithItsEndingMonthAndYear()
        Dim before = Now
        Dim reply = Send("what is the date")
        ' Days 10 to 19 take "th"; other days go by their last digit. For example, 21 gives 21\10
        ' = 2, then 21 Mod 10 = 1, so "21st"; 12 gives "12th" and 23 gives "23rd".
        Assert.Contains(reply, {before, Now}.Select(
            Function(t) "Chatia: It's " & t.DayOfWeek.ToString & " the " & t.Day &
                If(t.Day \ 10 = 1, "th", If(t.Day Mod 10 = 1, "st", If(t.Day Mod 10 = 2, "nd", If(t.Day Mod 10 = 3, "rd", "th")))) &
                " of " & t.ToString("MMMM, yyyy", CultureInfo.InvariantCulture) & " today."))
    End Sub

    <Fact>
    Sub AFactIsEchoedBackInTheSecondPerson()
        Assert.Equal("Chatia: I never knew that you're tall!", Send("Did you know that I'm tall"))
    End Sub

    <Fact>
    Sub AGivenNameIsGreetedInProperCase()
        Assert.Equal("Chatia: Nice to meet you, Tim Smith!", Send("My name is tim smith"))
        Assert.Equal("Chatia: Nice to meet you, Kim Lee!", Send("I'm kim lee"))
        Assert.Equal("Chatia: I don't know what you said then. Do you know the response?", Send("Imagine that"))
    End Sub

    <Fact>
    Sub AStoredReplyIsReadFromTheReplyFolder()
        ' The test expects the key to be the message in upper case with the final full stop
        ' removed.
        File.WriteAllText(Path.Combine(Folder, "GOOD MORNING.txt"), "Morning to you too.")
        Assert.Equal("Chatia: Morning to you too.", Send("Good morning."))
    End Sub

    <Fact>
    Sub AReplyIsTaughtSavedAndRecalled()
        ' An unknown message leads to a question, "yes" asks for the answer, and the next message
        ' is saved under the first message's key. Later, "hello there!" finds that reply despite
        ' the different case and the "!".
        Assert.Equal("Chatia: I don't know what you said then. Do you know the response?", Send("Hello there"))
        Assert.Equal("Chatia: What is the response, then?", Send("yes"))
        Assert.Equal("Chatia: Thank you. I will remember that response in the future.", Send("Hi! How are you?"))
        Assert.True(File.Exists(Path.Combine(Folder, "HELLO THERE.txt")))
        Assert.Equal("Chatia: Hi! How are you?", Send("hello there!"))
    End Sub

    <Fact>
    Sub DecliningToTeachReturnsToNormalChat()
        Send("Where are my keys")
        ' "no" ends teaching, so the next message is handled normally and nothing is saved.
        Assert.Equal("Chatia: OK. Nevermind.", Send("no"))
        Assert.Equal("Chatia: I never knew that you're tall!", Send("Did you know I'm tall"))
        Assert.False(File.Exists(Path.Combine(Folder, "WHERE ARE MY KEYS.txt")))
    End Sub

    <Fact>
    Sub ClickingTheTitleOpensTheMenu()
        Raise("OnClick", Chat.Label1, EventArgs.Empty)
        Assert.True(Chat.ContextMenuStrip1.Visible)
        Assert.Equal({"Clear", "Open Folder", "Exit"}, Chat.ContextMenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(item) item.Text))
    End Sub

    <Fact>
    Sub ClearEmptiesTheConversation()
        Send("Did you know I'm tall")
        Chat.ClearToolStripMenuItem.PerformClick()
        Assert.Empty(Chat.ListBox1.Items)
    End Sub

    <Fact>
    Sub ExitClosesTheWindow()
        Chat.ExitToolStripMenuItem.PerformClick()
        Assert.True(Chat.IsDisposed)
    End Sub

    <Fact>
    Sub ARandomReplyFileIsAnyTxtInTheFolderAndNoneThrows()
        Dim pick = Directory.CreateDirectory(Path.Combine(Profile, "pick")).FullName
        ' An empty folder must make the method throw.
        Assert.ThrowsAny(Of Exception)(Function() Chat.GetRandomTXTFromPath(pick))
        File.WriteAllText(Path.Combine(pick, "A.txt"), "")
        File.WriteAllText(Path.Combine(pick, "B.txt"), "")
        File.WriteAllText(Path.Combine(pick, "C.log"), "")
        ' The .log file must never be picked, and fifty picks are expected to reach both .txt
        ' files.
        Dim picked = Enumerable.Range(0, 50).Select(Function(i) Path.GetFileName(Chat.GetRandomTXTFromPath(pick))).Distinct().OrderBy(Function(name) name)
        Assert.Equal({"A.txt", "B.txt"}, picked)
    End Sub

    <Fact>
    Sub SpellingVariantsAndPunctuationMeetOneReply()
        ' "What is up" and "what's up?" must lead to the same stored reply.
        Send("What is up")
        Send("yes")
        Send("Not much.")
        Assert.Equal("Chatia: Not much.", Send("what's up?"))
    End Sub

    <Fact>
    Sub AStoredReplyWinsOverTheNameGreetingForIAmAndIm()
        File.WriteAllText(Path.Combine(Folder, "IM BOB.txt"), "Bob! Long time no see.")
        Assert.Equal("Chatia: Bob! Long time no see.", Send("I'm Bob"))
        Assert.Equal("Chatia: Bob! Long time no see.", Send("I am Bob"))
    End Sub

    <Fact>
    Sub TeachingAgainOverwritesTheEarlierReply()
        Send("Good night")
        Send("yes")
        ' This file is written during teaching and is then replaced by the taught answer.
        File.WriteAllText(Path.Combine(Folder, "GOOD NIGHT.txt"), "Sleep well.")
        Send("Sweet dreams.")
        Assert.Equal("Chatia: Sweet dreams.", Send("Good night"))
    End Sub
End Class
