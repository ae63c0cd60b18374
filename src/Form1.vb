''' <summary>
''' Runs a talking pet in a single Windows Forms window. Its vocabulary lives in text files in the
''' working directory: eight word lists, each started with one prompt line by the reset button, plus
''' the pet's name and the user's name. Buttons teach a word by appending it to a chosen list, or
''' feed the pet. Timers drive the rest: Timer1 picks a random topic and builds a remark from random
''' file lines, Timer3 cycles the idle pictures and restarts Timer1, Timer2 steps through a story,
''' Timer4 and Timer5 return the pet to idling, and Timer7 and Timer6 animate a meal and then judge
''' it. Shared fields carry chosen words and picture state between handlers, so each change of mode
''' must switch the timers as a matched set.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Welcome text built by the reset handler before it is copied into Label1.
    ''' </summary>
    Dim comment As String
    ''' <summary>
    ''' File names for the teach and feed handlers. Each handler assigns its own field just before
    ''' opening the file, so these keep no state between calls.
    ''' </summary>
    Dim fName4, fName5, fName6, fName7, fName8, fName9, fName10, fName11 As String
    ''' <summary>
    ''' intFileNo is taken from FreeFile again before each group of opens. picNo picks the next idle
    ''' frame in Timer3 (1, 2, 3, then back to 1). mesiNo is the meal verdict drawn in Button3 and
    ''' read in Timer6. gohanNo alternates the two eating pictures in Timer7.
    ''' </summary>
    Dim intFileNo, picNo, mesiNo, gohanNo As Integer
    ''' <summary>
    ''' Timer1's story topic fills place, hito1, hito2, hito3, food, meigen, mono and adj, and
    ''' Timer2 rebuilds its expected text from them on every tick. They must therefore stay
    ''' unchanged during the story; that holds because Timer1 and Timer3 are switched off when the
    ''' story starts. todayfood carries the fed item from Button3 to Timer6's anniversary line.
    ''' </summary>
    Dim place, hito1, hito2, food, hito3, meigen, mono, adj, todayfood As String

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it has to run before any handler here
    ''' touches a button, label, picture box or timer.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Entry point. STAThread puts the UI thread in a single-threaded apartment, as Windows Forms
    ''' requires, and Application.Run keeps the message loop going until the form closes.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    ''' <summary>
    ''' Because this member is named Split, unqualified Split calls in this form resolve to it
    ''' rather than to the library function. It forwards its four arguments unchanged to
    ''' Strings.Split and returns that function's array.
    ''' </summary>
    Public Function Split(ByVal Expression As String, Optional ByVal Delimiter As String = "vbCrLf", Optional ByVal Limit As Integer = -1, Optional ByVal Compare As CompareMethod = CompareMethod.Text) As String()
        Return Strings.Split(Expression, Delimiter, Limit, Compare)
    End Function
    ''' <summary>
    ''' Resets everything after a Yes/No prompt. DefaultButton2 makes No the default answer, so
    ''' pressing Enter keeps the data. On Yes it stops every timer, shows only the base picture,
    ''' reopens the naming step, and rewrites the eight word lists.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox("本当に初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
        Timer3.Enabled = False
        Me.PictureBox1.Visible = True
        Me.PictureBox3.Visible = False
        Me.PictureBox4.Visible = False
        Me.PictureBox5.Visible = False
        Me.PictureBox6.Visible = False
        Me.PictureBox7.Visible = False
        Me.PictureBox8.Visible = False
        Me.PictureBox9.Visible = False
        Me.PictureBox10.Visible = False
        Me.PictureBox11.Visible = False
        Me.PictureBox12.Visible = False
        Me.PictureBox13.Visible = False
        Me.PictureBox14.Visible = False
        Me.PictureBox15.Visible = False
        Me.Label3.Text = ""
        Timer1.Enabled = False
        Timer2.Enabled = False
        Me.Timer4.Enabled = False
        Me.Timer5.Enabled = False
        Me.Timer6.Enabled = False
        Me.Timer7.Enabled = False
        ' One file number serves all eight writes below. This works because each file is closed
        ' before the next one is opened with the same number.
        intFileNo = FreeFile()
        Button6.Visible = True
        Me.TextBox1.Visible = True
        Me.TextBox1.Text = ""
            comment = "今日から" & vbCrLf & "←こいつが貴方のペットです" & vbCrLf & "まず、名前を決めてあげてください"
        Me.Label1.Text = comment
        Me.Label1.Visible = True
        Me.Label2.Visible = False
        Me.PictureBox2.Visible = False
            ' Pre-fills a suggested pet name, which the user may overwrite before pressing
            ' Button6.
            Me.TextBox1.Text = "ジョセフィーヌ"


            ' Output mode truncates the file, which erases every word taught so far and leaves a
            ' single prompt line. Print adds no line end of its own, so the appended vbCrLf ends
            ' that line. Timer1 treats this exact text as "nothing taught yet" for each list, so
            ' editing a prompt here means editing every comparison against it in Timer1.
            FileOpen(intFileNo, "aisatu.txt", OpenMode.Output)
            Print(intFileNo, "あいさつ教えてくれよ" & vbCrLf)
            FileClose(intFileNo)


            FileOpen(intFileNo, "mono.txt", OpenMode.Output)
            Print(intFileNo, "ものの名前でも教えてくれよ" & vbCrLf)
            FileClose(intFileNo)

            FileOpen(intFileNo, "hito.txt", OpenMode.Output)
            Print(intFileNo, "人の名前教えてくれよ" & vbCrLf)
            FileClose(intFileNo)

            FileOpen(intFileNo, "place.txt", OpenMode.Output)
            Print(intFileNo, "場所教えろや" & vbCrLf)
            FileClose(intFileNo)

        ' The verb list gets its prompt the same way. Timer1's topics 5 and 11 compare against
        ' this exact text.
        FileOpen(intFileNo, "v.txt", OpenMode.Output)
        Print(intFileNo, "動作とかしたいから動詞教えろ。ただし連用形だぞ？" & vbCrLf)
        FileClose(intFileNo)

            FileOpen(intFileNo, "adj.txt", OpenMode.Output)
            Print(intFileNo, "修飾したいから形容詞教えてくれ" & vbCrLf)
            FileClose(intFileNo)

            FileOpen(intFileNo, "meigen.txt", OpenMode.Output)
            Print(intFileNo, "名言とか格言ってかっこいいよなあ。お前何か教えろよ" & vbCrLf)
            FileClose(intFileNo)

            FileOpen(intFileNo, "food.txt", OpenMode.Output)
            Print(intFileNo, "腹減ったＹＯ！何か食わせろＹＯ！" & vbCrLf)
            FileClose(intFileNo)
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole program immediately, from any state. Every handler closes its files
    ''' before returning, so no file is left open by this form.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        End

    End Sub

    ''' <summary>
    ''' Second half of setup: saves the pet's name, asks for the user's name, saves that too, and
    ''' then starts the chatter and animation timers.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim name2 As String

        ' An empty name is refused and the form stays in the naming step. Nothing is written and
        ' no timer starts.
        If Me.TextBox1.Text = "" Then
            MsgBox("何か入力しろよ")
        Else
            ' Fixed file numbers 1 and 2 are used here instead of FreeFile. The name is printed
            ' with no line end, so petname.txt holds a single line; Timer1 and Button4 read it
            ' back as the file's last line.
            FileOpen(1, "petname.txt", OpenMode.Output)
            Print(1, Me.TextBox1.Text)
            FileClose(1)
            Me.Label1.Visible = False
            Me.Label2.Visible = True
            Me.PictureBox2.Visible = True
            Me.Label2.Text = "俺の名前は" & Me.TextBox1.Text & "か。" & vbCrLf & "まあまあなネーミングセンスだな。" & vbCrLf & "んで、てめえの名前は何だ？"
            Me.Label3.Text = Me.TextBox1.Text
            ' Sets the first idle frame so the cycle starts from PictureBox1 once Timer3 runs.
            picNo = 1
            Me.TextBox1.Text = ""
            Me.Button6.Visible = False


            ' The user is asked at most twice. A second empty answer is written as it is, and
            ' Timer1 then inserts an empty name wherever the user's name appears.
            name2 = InputBox("あなたの名前は？")

            If name2 = "" Then
                MsgBox("何か入力しろよ")
                name2 = InputBox("あなたの名前は？")
            End If

            ' The user's name must be written before Timer1 is enabled a few lines down, because
            ' every Timer1 tick opens yourname.txt for input.
            FileOpen(2, "yourname.txt", OpenMode.Output)
            Print(2, name2)
            FileClose(2)
            Me.Label2.Text = "へえ、お前の名前は" & name2 & "か。まあよろしくな"
            ' Enabling Timer1 starts the random remarks, and Timer3 starts the idle picture cycle.
            ' Button3 becomes available for feeding.
            Me.Button1.Visible = True
            Timer1.Enabled = True
            Timer3.Enabled = True
            Me.Button3.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' First step of teaching a word. It echoes the typed text as a question and swaps Button1 for
    ''' the seven category buttons, Button7 to Button13.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' With an empty box, only the label changes. The timers keep running, so Timer1 may
        ' overwrite this reply on its next tick.
        If Me.TextBox1.Text = "" Then
            Me.Label2.Text = "何か書けよ"
            picNo = 1
        Else
            picNo = 1
            ' All timers stop so that no tick overwrites the question or changes the picture while
            ' the user chooses a category. This also stops Timer2, which ends a story in progress.
            ' Whichever category handler runs next turns Timer1 and Timer3 back on.
            Timer1.Enabled = False
            Timer2.Enabled = False
            Timer3.Enabled = False
            Timer4.Enabled = False
            Timer5.Enabled = False
            Timer6.Enabled = False
            Timer7.Enabled = False
            Me.Label2.Text = Me.TextBox1.Text & "って何だよ"
            Me.Button1.Visible = False
            Me.Button7.Visible = True
            Me.Button8.Visible = True
            Me.Button9.Visible = True
            Me.Button10.Visible = True
            Me.Button11.Visible = True
            Me.Button12.Visible = True
            Me.Button13.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Feeds the pet. It stops all timers, asks what to serve, appends the answer to food.txt,
    ''' draws a verdict, and starts the eating animation. The verdict is shown later by Timer6.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
        Timer4.Enabled = False
        Timer5.Enabled = False
        Timer6.Enabled = False
        Timer7.Enabled = False
        picNo = 1
        fName11 = "food.txt"
        intFileNo = FreeFile()
        ' The answer is stored in the shared field so Timer6 can name the food in its anniversary
        ' verdict.
        todayfood = InputBox("何を食べさせますか？")
        ' Cancelling or leaving the prompt empty restarts only Timer3. Timer3's first tick then
        ' turns Timer1 back on, because Timer1 is off.
        If todayfood = "" Then
            Me.Label2.Text = "何か食わせろよ"
            Timer3.Enabled = True
            Exit Sub
        Else
            ' Appending adds the food as a new line, so it can come up in topic 8 and in the story
            ' from then on.
            FileOpen(intFileNo, fName11, OpenMode.Append)
            Print(intFileNo, todayfood & vbCrLf)
            FileClose(intFileNo)
            Me.Label2.Text = "今日の飯は" & todayfood & "か。味は・・・と。"
            ' Int(9 * Rnd) gives 0 to 8. Timer6 maps 0 and 1 to the mild verdict (2 in 9) and each
            ' of 2 to 8 to its own reaction (1 in 9 each). For example, Rnd = 0.85 gives 7.65,
            ' then 7, which selects the anniversary line.
            mesiNo = Int(9 * Rnd)
            ' Timer7 alternates the eating pictures, starting from gohanNo 1, which shows
            ' PictureBox9. On its first tick, Timer6 stops Timer7 and shows the verdict, so the
            ' animation lasts roughly one Timer6 interval.
            Me.Timer7.Enabled = True
            gohanNo = 1
            Me.Timer6.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' All seven category handlers follow the same pattern. Each appends the typed text as a new
    ''' line to one list, confirms it in Label2, clears the box, brings back Button1, hides the
    ''' seven category buttons, and restarts Timer1 and Timer3. They differ only in the file and the
    ''' message. This one feeds greetings to Timer1's topics 0, 1 and 10.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        intFileNo = FreeFile()

        fName4 = "aisatu.txt"
        ' The text is stored exactly as typed. If it matches a list's prompt line, Timer1 later
        ' treats it as untaught.
        FileOpen(intFileNo, fName4, OpenMode.Append)
        Print(intFileNo, Me.TextBox1.Text & vbCrLf)
        ' The message is built from the box before the box is cleared two lines down. Reversing
        ' those steps would echo an empty word.
        Me.Label2.Text = "へえ、" & Me.TextBox1.Text & "はあいさつの言葉なのか"
        Me.TextBox1.Text = ""
        FileClose(intFileNo)
        Me.Button1.Visible = True
        Me.Button7.Visible = False
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button11.Visible = False
        Me.Button12.Visible = False
        Me.Button13.Visible = False
        ' Restarting both timers resumes chatter and idle animation. The new line is already in
        ' the file, so the next topic that reads this list can pick it.
        Timer1.Enabled = True
        Timer3.Enabled = True


    End Sub

    ''' <summary>
    ''' Same pattern as Button7, for mono.txt. Timer1 reads this list for topic 2 and for the
    ''' story's tool word.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        intFileNo = FreeFile()

        fName5 = "mono.txt"
        FileOpen(intFileNo, fName5, OpenMode.Append)
        Print(intFileNo, Me.TextBox1.Text & vbCrLf)
        Me.Label2.Text = "へえ、" & Me.TextBox1.Text & "はものの名前なのか"
        Me.TextBox1.Text = ""
        FileClose(intFileNo)
        Me.Button1.Visible = True
        Me.Button7.Visible = False
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button11.Visible = False
        Me.Button12.Visible = False
        Me.Button13.Visible = False
        Timer1.Enabled = True
        Timer3.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern, for hito.txt. This list feeds topics 3, 10, 11 and 12 and the three people in
    ''' the story, which needs three different taught names.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        intFileNo = FreeFile()

        fName6 = "hito.txt"
        FileOpen(intFileNo, fName6, OpenMode.Append)
        Print(intFileNo, Me.TextBox1.Text & vbCrLf)
        Me.Label2.Text = "へえ、" & Me.TextBox1.Text & "は人の名前なのか"
        Me.TextBox1.Text = ""
        FileClose(intFileNo)
        Me.Button1.Visible = True
        Me.Button7.Visible = False
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button11.Visible = False
        Me.Button12.Visible = False
        Me.Button13.Visible = False
        Timer1.Enabled = True
        Timer3.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern, for place.txt. This list feeds topics 4 and 11 and the story's setting.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        intFileNo = FreeFile()

        fName7 = "place.txt"
        FileOpen(intFileNo, fName7, OpenMode.Append)
        Print(intFileNo, Me.TextBox1.Text & vbCrLf)
        Me.Label2.Text = "へえ、" & Me.TextBox1.Text & "は場所なのか"
        Me.TextBox1.Text = ""
        FileClose(intFileNo)
        Me.Button1.Visible = True
        Me.Button7.Visible = False
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button11.Visible = False
        Me.Button12.Visible = False
        Me.Button13.Visible = False
        Timer1.Enabled = True
        Timer3.Enabled = True


    End Sub

    ''' <summary>
    ''' Same pattern, for v.txt. Timer1 attaches its endings directly after the stored word, so the
    ''' word must already be in the form those endings expect.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        intFileNo = FreeFile()

        fName8 = "v.txt"
        FileOpen(intFileNo, fName8, OpenMode.Append)
        Print(intFileNo, Me.TextBox1.Text & vbCrLf)
        Me.Label2.Text = "へえ、" & Me.TextBox1.Text & "は動詞の連用形なのか"
        Me.TextBox1.Text = ""
        FileClose(intFileNo)
        Me.Button1.Visible = True
        Me.Button7.Visible = False
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button11.Visible = False
        Me.Button12.Visible = False
        Me.Button13.Visible = False
        Timer1.Enabled = True
        Timer3.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern, for adj.txt. This list feeds topic 6 and the boy's description in the story.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        intFileNo = FreeFile()

        fName9 = "adj.txt"
        FileOpen(intFileNo, fName9, OpenMode.Append)
        Print(intFileNo, Me.TextBox1.Text & vbCrLf)
        Me.Label2.Text = "へえ、" & Me.TextBox1.Text & "は形容詞なのか"
        Me.TextBox1.Text = ""
        FileClose(intFileNo)
        Me.Button1.Visible = True
        Me.Button7.Visible = False
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button11.Visible = False
        Me.Button12.Visible = False
        Me.Button13.Visible = False
        Timer1.Enabled = True
        Timer3.Enabled = True


    End Sub

    ''' <summary>
    ''' Same pattern, for meigen.txt. This list feeds topic 7 and the story's closing line.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        intFileNo = FreeFile()

        fName10 = "meigen.txt"
        FileOpen(intFileNo, fName10, OpenMode.Append)
        Print(intFileNo, Me.TextBox1.Text & vbCrLf)
        Me.Label2.Text = "へえ、" & Me.TextBox1.Text & "は名言・格言なのか"
        Me.TextBox1.Text = ""
        FileClose(intFileNo)
        Me.Button1.Visible = True
        Me.Button7.Visible = False
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button11.Visible = False
        Me.Button12.Visible = False
        Me.Button13.Visible = False
        Timer1.Enabled = True
        Timer3.Enabled = True

    End Sub

    ''' <summary>
    ''' On each tick this re-reads both names, picks one of thirteen topic values, and builds a
    ''' remark from random lines of the relevant lists. Files are read fresh every time, so a newly
    ''' taught word is usable on the next tick. Local counters and arrays start empty on every call.
    ''' Every list must hold at least one line, which the prompt line guarantees, because UBound is
    ''' applied to each array filled here.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim selection, name, selected, selection2, name2, name3, name4, selected2 As String
        Dim i, ii, iii, iv, remark, ivi, vii, topic, ix, x As Integer
        Dim relation As Integer
        Dim hito(), aisatu(), monos(), v(), meigens() As String
        Dim adjs() As String
        Dim petname As String

        ' The loop keeps only the last line read. If the file is empty, name is left Nothing and
        ' becomes an empty string when concatenated.
        intFileNo = FreeFile()
        FileOpen(intFileNo, "yourname.txt", OpenMode.Input)
        Do While Not EOF(intFileNo)
            selection = LineInput(intFileNo)
            name = selection
        Loop
        FileClose(intFileNo)


        ' The pet's name is used only by topic 6. It comes from the same last-line loop.
        FileOpen(intFileNo, "petname.txt", OpenMode.Input)
        Do While Not EOF(intFileNo)
            selection2 = LineInput(intFileNo)
            petname = selection2
        Loop
        FileClose(intFileNo)


        Randomize()
        ' topic is 0 to 12. Values 0 and 1 both pick a greeting (2 in 13), and each other topic,
        ' including the story, has a 1 in 13 chance per tick.
        topic = Int(13 * Rnd)

        ' Greeting topic, taken by topic values 0 and 1.
        If topic <= 1 Then
            intFileNo = FreeFile()
            FileOpen(intFileNo, "aisatu.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ' ReDim Preserve grows the array by one slot per line while keeping earlier
                ' entries. Since i starts at 0 on each tick, the array holds exactly this file's
                ' lines.
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            Randomize()
            ' Int((UBound + 1) * Rnd) yields 0 to UBound. With only the seed line, UBound is 0, so
            ' index 0 (the seed prompt) is always picked and the prompt branch below runs.
            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))

            ' Only the prompt line is taught, so the prompt is shown as a request for greetings.
            If name3 = "あいさつ教えてくれよ" Then
                Me.Label2.Text = name3
            Else
                ' With a learned greeting, Timer1 and Timer3 stop so that PictureBox5 stays up and
                ' the greeting stays on screen. When Timer4 fires, it resets picNo and restarts
                ' Timer3, whose next tick restarts Timer1.
                Me.Timer3.Enabled = False
                Me.PictureBox5.Visible = True
                Me.PictureBox3.Visible = False
                Me.PictureBox4.Visible = False
                Me.PictureBox1.Visible = False
                Me.Timer4.Enabled = True
                Me.Timer5.Enabled = False
                Me.Timer1.Enabled = False
                ' The user's name is followed by a full-width space and then the greeting.
                Me.Label2.Text = name & "　" & name3

            End If

        ElseIf topic = 12 Then
            ' Gossip about two people, picked independently from hito.txt.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve hito(ii)
                selected2 = LineInput(intFileNo)
                hito(ii) = selected2
                ii = ii + 1
            Loop
            Randomize()
            hito1 = hito(Int((UBound(hito) + 1) * Rnd))
            FileClose(intFileNo)

            ' The second pick reads the same file again into another array with its own counter
            ' starting at 0. The two draws are therefore independent and can land on the same
            ' line; the check below catches that.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                aisatu(i) = selected
                i = i + 1
            Loop
            hito2 = aisatu(Int((UBound(aisatu) + 1) * Rnd))
            Randomize()
            FileClose(intFileNo)

            ' Example: with the prompt plus names A and B, the chance that both picks are taught
            ' names and differ is 2/3 × 2/3 × 1/2 = 2/9. Otherwise the fixed fallback line is
            ' shown.
            If hito1 = "人の名前教えてくれよ" Or hito2 = "人の名前教えてくれよ" Or hito1 = hito2 Then
                Me.Label2.Text = "あしたはあしたのクソが出る"
            Else
                ' relation is 0 to 3. Both 0 and 1 take the first remark (2 in 4).
                relation = Int(4 * Rnd)
                If relation <= 1 Then
                    Me.Label2.Text = hito1 & "と" & hito2 & "って付き合ってるらしいな。"
                ElseIf relation = 2 Then
                    Me.Label2.Text = hito1 & "と" & hito2 & "が喧嘩してたぞ"
                ElseIf relation = 3 Then
                    Me.Label2.Text = hito1 & "って" & hito2 & "のことが好きらしいぞ"
                End If
            End If

        ElseIf topic = 11 Then
            ' Reports that a taught person did a taught verb at a taught place. Each word comes
            ' from its own file read.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve hito(ii)
                selected2 = LineInput(intFileNo)
                hito(ii) = selected2
                ii = ii + 1
            Loop
            Randomize()
            hito1 = hito(Int((UBound(hito) + 1) * Rnd))
            FileClose(intFileNo)

            intFileNo = FreeFile()
            FileOpen(intFileNo, "v.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve v(iii)
                selection = LineInput(intFileNo)
                v(iii) = selection
                iii = iii + 1
            Loop
            Randomize()
            name3 = v(Int((UBound(v) + 1) * Rnd))
            FileClose(intFileNo)

            intFileNo = FreeFile()
            FileOpen(intFileNo, "place.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                aisatu(i) = selected
                i = i + 1
            Loop
            place = aisatu(Int((UBound(aisatu) + 1) * Rnd))
            Randomize()
            FileClose(intFileNo)

            ' If any of the three picks is a prompt line, the pet asks the user, by name, to teach
            ' it words.
            If place = "場所教えろや" Or hito1 = "人の名前教えてくれよ" Or name3 = "動作とかしたいから動詞教えろ。ただし連用形だぞ？" Then
                Me.Label2.Text = "俺って全然言葉知らないんだよね。だから" & name & "が何か教えてくれよ。"
            Else
                ' The verb is joined to a fixed ending with no space, so it reads correctly only
                ' if it was taught in the form the verb list's prompt asks for.
                Me.Label2.Text = "昨日、" & hito1 & "が" & place & "で" & name3 & "てたぞ。"

            End If

        ElseIf topic = 10 Then
            ' Quotes a taught greeting as something a taught person said.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve hito(ii)
                selected2 = LineInput(intFileNo)
                hito(ii) = selected2
                ii = ii + 1
            Loop
            Randomize()
            hito1 = hito(Int((UBound(hito) + 1) * Rnd))
            FileClose(intFileNo)

            intFileNo = FreeFile()
            FileOpen(intFileNo, "aisatu.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                aisatu(i) = selected
                i = i + 1
            Loop

            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))
            Randomize()
            FileClose(intFileNo)

            ' The same people prompt is shown whether the greeting or the person is the untaught
            ' one.
            If name3 = "あいさつ教えてくれよ" Or hito1 = "人の名前教えてくれよ" Then
                Me.Label2.Text = "人の名前教えてくれよ"
            Else
                ' vbCrLf breaks the quoted greeting onto its own line in Label2.
                Me.Label2.Text = "昨日、" & hito1 & "に" & vbCrLf & "「" & name3 & "」" & vbCrLf & "って言われたぞ。"
            End If

        ElseIf topic = 9 Then
            ' Story topic. It gathers one place, three people, a food, a saying, a thing and an
            ' adjective into the shared fields that Timer2 reads.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "place.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                aisatu(i) = selected
                i = i + 1
            Loop
            Randomize()
            place = aisatu(Int((UBound(aisatu) + 1) * Rnd))
            FileClose(intFileNo)

            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve hito(ii)
                selected2 = LineInput(intFileNo)
                hito(ii) = selected2
                ii = ii + 1
            Loop
            Randomize()
            hito1 = hito(Int((UBound(hito) + 1) * Rnd))
            FileClose(intFileNo)

            ' The food list reuses array v with counter iii. Both start empty on each tick, so v
            ' holds only food lines here.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "food.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve v(iii)
                selection = LineInput(intFileNo)
                v(iii) = selection
                iii = iii + 1
            Loop
            Randomize()
            food = v(Int((UBound(v) + 1) * Rnd))
            FileClose(intFileNo)

            ' hito.txt is read a second and a third time with fresh counters iv and ivi. Each read
            ' refills the same array from index 0, giving three independent draws.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve hito(iv)
                selection2 = LineInput(intFileNo)
                hito(iv) = selection2
                iv = iv + 1
            Loop
            Randomize()
            hito2 = hito(Int((UBound(hito) + 1) * Rnd))
            FileClose(intFileNo)

            ' The saying chosen here becomes the story's closing line in Timer2.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "meigen.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve meigens(vii)
                name4 = LineInput(intFileNo)
                meigens(vii) = name4
                vii = vii + 1
            Loop
            Randomize()
            meigen = meigens(Int((UBound(meigens) + 1) * Rnd))
            FileClose(intFileNo)

            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve hito(ivi)
                name2 = LineInput(intFileNo)
                hito(ivi) = name2
                ivi = ivi + 1
            Loop
            Randomize()
            hito3 = hito(Int((UBound(hito) + 1) * Rnd))
            FileClose(intFileNo)

            intFileNo = FreeFile()
            FileOpen(intFileNo, "mono.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve monos(ix)
                name3 = LineInput(intFileNo)
                monos(ix) = name3
                ix = ix + 1
            Loop
            Randomize()
            mono = monos(Int((UBound(monos) + 1) * Rnd))
            FileClose(intFileNo)

            intFileNo = FreeFile()
            FileOpen(intFileNo, "adj.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve adjs(x)
                name4 = LineInput(intFileNo)
                adjs(x) = name4
                x = x + 1
            Loop
            Randomize()
            adj = adjs(Int((UBound(adjs) + 1) * Rnd))
            FileClose(intFileNo)


            ' The story starts only when no pick is a prompt line and all three people differ.
            ' Example: with the prompt plus names A, B and C, the people pass with chance 3/4 ×
            ' 2/4 × 1/4 = 3/32. Each list holding its prompt and one word passes with chance 1/2.
            If place = "場所教えろや" Or hito1 = "人の名前教えてくれよ" Or hito2 = "人の名前教えてくれよ" Or hito3 = "人の名前教えてくれよ" Or food = "腹減ったＹＯ！何か食わせろＹＯ！" Or mono = "ものの名前でも教えてくれよ" Or meigen = "名言とか格言ってかっこいいよなあ。お前何か教えろよ" Or adj = "修飾したいから形容詞教えてくれ" Or hito1 = hito2 Or hito2 = hito3 Or hito1 = hito3 Then
                Me.Label2.Text = "何か言葉教えてくれよ"
            Else
                ' Timer2 recognises its starting point by this exact text, so it must match the
                ' first comparison there character for character.
                Me.Label2.Text = "今から俺が昔話をしてやろう。"

                ' Timer3 is stopped too. Its tick restarts Timer1 whenever Timer1 is off, and a
                ' new topic would then overwrite Label2. Timer2 would see unknown text and end the
                ' story.
                Me.Timer3.Enabled = False
                Me.Timer1.Enabled = False
                Me.Timer2.Enabled = True
                Me.Timer4.Enabled = False
                Me.Timer5.Enabled = False
            End If

        ElseIf topic = 2 Then
            ' Remark about a taught thing. Only the prompt line is taught, so the prompt is shown
            ' instead.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "mono.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            Randomize()
            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))

            ' Matching the prompt line means the chosen line is untaught, so the request for words
            ' is shown and no remark is built.
            If name3 = "ものの名前でも教えてくれよ" Then
                Me.Label2.Text = name3
            Else
                Randomize()
                ' remark is 0 to 3. Both 0 and 1 take the first remark (2 in 4), and 2 and 3
                ' take 1 in 4 each.
                remark = Int(4 * Rnd)

                If remark <= 1 Then
                    Me.Label2.Text = name3 & "ってすごい？"
                ElseIf remark = 2 Then
                    Me.Label2.Text = name3 & "はいいよな。趣深いから。"
                ElseIf remark = 3 Then
                    Me.Label2.Text = name3 & "って臭いのか？"
                End If
            End If


        ElseIf topic = 3 Then
            ' Remark about a taught person. One of the remarks also names the user.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "hito.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            Randomize()
            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))

            If name3 = "人の名前教えてくれよ" Then
                Me.Label2.Text = name3
            Else
                Randomize()
                ' remark is 0 to 5. The first remark takes 0 and 1 (2 in 6), and each other
                ' remark takes 1 in 6.
                remark = Int(6 * Rnd)

                If remark <= 1 Then
                    Me.Label2.Text = name3 & "って" & name & "の友達か？"
                ElseIf remark = 2 Then
                    Me.Label2.Text = name3 & "って悪いやつか？"
                ElseIf remark = 3 Then
                    Me.Label2.Text = name3 & "ってもう死んだか？"
                ElseIf remark = 4 Then
                    Me.Label2.Text = name3 & "に昨日会ったぞ。"
                ElseIf remark = 5 Then
                    Me.Label2.Text = name3 & "って結構いいやつだな。"
                End If
            End If

        ElseIf topic = 4 Then
            ' Remark about a taught place.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "place.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            Randomize()
            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))

            If name3 = "場所教えろや" Then
                Me.Label2.Text = name3
            Else
                Randomize()
                ' remark is 0 to 4. The first remark takes 0 and 1 (2 in 5), and each other
                ' remark takes 1 in 5.
                remark = Int(5 * Rnd)

                If remark <= 1 Then
                    Me.Label2.Text = "たまには" & name3 & "に行きたいよな。"
                ElseIf remark = 2 Then
                    Me.Label2.Text = "昨日" & name3 & "に行ったぞ。"
                ElseIf remark = 3 Then
                    Me.Label2.Text = name3 & "っていいとこだな。"
                ElseIf remark = 4 Then
                    Me.Label2.Text = name3 & "はキムチ臭くてやだな。"
                End If
            End If


        ElseIf topic = 5 Then
            ' Remark about a taught verb.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "v.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            Randomize()
            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))

            If name3 = "動作とかしたいから動詞教えろ。ただし連用形だぞ？" Then
                Me.Label2.Text = name3
            Else
                Randomize()
                ' remark is 0 to 4. The first remark takes 0 and 1 (2 in 5), and 2, 3 and 4 take 1
                ' in 5 each.
                remark = Int(5 * Rnd)

                If remark <= 1 Then
                    Me.Label2.Text = name3 & "てぇ・・・。"
                ElseIf remark = 2 Then
                    Me.Label2.Text = name & "ってよく" & name3 & "たりするのか？"
                ElseIf remark = 3 Then
                    Me.Label2.Text = name & "は" & name3 & "たりするの好きか？"
                ElseIf remark = 4 Then
                    Me.Label2.Text = name3 & "てもいい？"
                End If
            End If

        ElseIf topic = 6 Then
            ' Remark about a taught adjective. The first remark applies it to the pet's name from
            ' petname.txt.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "adj.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            Randomize()
            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))

            If name3 = "修飾したいから形容詞教えてくれ" Then
                Me.Label2.Text = name3
            Else
                Randomize()
                remark = Int(5 * Rnd)

                ' remark is 0 to 4, so this branch has a 2 in 5 chance and each later branch 1 in
                ' 5.
                If remark <= 1 Then
                    Me.Label2.Text = petname & "はやっぱ" & name3 & "よな。"

                ElseIf remark = 2 Then
                    Me.Label2.Text = name & "って結構" & name3 & "ぞ。"
                ElseIf remark = 3 Then
                    Me.Label2.Text = name3 & "ことはいいことだな。"
                ElseIf remark = 4 Then
                    Me.Label2.Text = name3 & "人は好きか？"
                End If
            End If

        ElseIf topic = 7 Then
            ' Shows a random line of meigen.txt directly, with no prompt check, so the prompt
            ' itself can be shown. PictureBox6 stays up until Timer5 resets picNo and restarts
            ' Timer3.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "meigen.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            ' Only Timer3 stops here. Timer1 keeps running, so a later tick may replace the saying
            ' before Timer5 fires.
            Me.Timer3.Enabled = False

            Me.PictureBox6.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox7.Visible = False
            Me.Timer5.Enabled = True
            Randomize()
            Me.Label2.Text = aisatu(Int((UBound(aisatu) + 1) * Rnd))

        ElseIf topic = 8 Then
            ' Remark about a taught food, including anything fed through Button3.
            intFileNo = FreeFile()
            FileOpen(intFileNo, "food.txt", OpenMode.Input)
            Do While Not EOF(intFileNo)
                ReDim Preserve aisatu(i)
                selected = LineInput(intFileNo)
                Split(selected)
                aisatu(i) = selected
                i = i + 1
            Loop
            FileClose(intFileNo)
            Randomize()
            name3 = aisatu(Int((UBound(aisatu) + 1) * Rnd))


            If name3 = "腹減ったＹＯ！何か食わせろＹＯ！" Then
                Me.Label2.Text = name3
            Else
                Randomize()
                ' remark is 0 to 4. The first remark takes 0 and 1 (2 in 5).
                remark = Int(5 * Rnd)

                If remark <= 1 Then
                    Me.Label2.Text = name3 & "の味が忘れられないぜ。"
                ElseIf remark = 2 Then
                    Me.Label2.Text = name3 & "とかまた食べたいなあ。"
                ElseIf remark = 3 Then
                    Me.Label2.Text = name3 & "よりうまいもんが食いたい。"
                ElseIf remark = 4 Then
                    Me.Label2.Text = name3 & "は" & name & "もよく食べるのか？"
                End If
            End If

        End If


    End Sub


    ''' <summary>
    ''' Resumes a saved pet. It refuses unless all ten files exist, restores the pet's name and the
    ''' idle screen, and restarts the chatter and animation timers.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim selection As String
        Dim petname As String

        ' Dir returns an empty string when no file matches, so any single missing file stops the
        ' resume and asks the user to reset.
        If Dir("yourname.txt") = "" Or Dir("petname.txt") = "" Or Dir("aisatu.txt") = "" Or Dir("mono.txt") = "" Or Dir("hito.txt") = "" Or Dir("place.txt") = "" Or Dir("v.txt") = "" Or Dir("adj.txt") = "" Or Dir("meigen.txt") = "" Or Dir("food.txt") = "" Then
            MsgBox("ファイルがありません。初期化して始めてください。")
            Exit Sub
        End If

        ' Only the pet name is loaded here. Timer1 reads yourname.txt itself on every tick.
        intFileNo = FreeFile()
        FileOpen(intFileNo, "petname.txt", OpenMode.Input)
        Do While Not EOF(intFileNo)
            selection = LineInput(intFileNo)
            petname = selection
        Loop
        FileClose(intFileNo)

        ' The screen is brought back to the idle state: base picture shown, every other picture
        ' hidden, and the naming label replaced by the chat label.
        Me.TextBox1.Visible = True
        Me.PictureBox1.Visible = True
        Me.PictureBox3.Visible = False
        Me.PictureBox4.Visible = False
        Me.PictureBox5.Visible = False
        Me.PictureBox6.Visible = False
        Me.PictureBox7.Visible = False
        Me.PictureBox8.Visible = False
        Me.PictureBox9.Visible = False
        Me.PictureBox10.Visible = False
        Me.PictureBox11.Visible = False
        Me.PictureBox12.Visible = False
        Me.PictureBox13.Visible = False
        Me.PictureBox14.Visible = False
        Me.PictureBox15.Visible = False
        Me.Label1.Visible = False
        Me.Label2.Visible = True
        Me.Label2.Text = "おっす、久しぶり"
        Me.Timer6.Enabled = False
        Me.Timer7.Enabled = False
        Me.Timer5.Enabled = False
        Me.Timer4.Enabled = False
        Me.Timer3.Enabled = True
        Me.PictureBox2.Visible = True
        Me.Button1.Visible = True
        Me.Button3.Visible = True
        Me.Label3.Text = petname
        Me.Timer2.Enabled = False
        Me.Timer1.Enabled = True
        ' Starts the idle cycle from PictureBox1 on Timer3's next tick.
        picNo = 1

    End Sub

    ''' <summary>
    ''' Steps the story forward one line per tick, using Label2's current text as its state. Each
    ''' branch rebuilds the text the previous step wrote, from the shared word fields, and replaces
    ''' or extends it with the next line. Any text that matches no step, for example after a teach
    ''' or feed handler changes the label, ends the story and restores the normal timers.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' This exact text is written by Timer1's story topic. Matching it begins the story with
        ' the setting line.
        If Me.Label2.Text = "今から俺が昔話をしてやろう。" Then
            picNo = 4
            Me.Label2.Text = "昔々、" & place & "に" & hito1 & "と" & hito2 & "が仲良く暮らしていました。"

        ElseIf Me.Label2.Text = "昔々、" & place & "に" & hito1 & "と" & hito2 & "が仲良く暮らしていました。" Then
            ' Some steps append a second sentence after vbCrLf instead of replacing the text. The
            ' next branch then compares against the combined two-line text.
            Me.Label2.Text = Me.Label2.Text & vbCrLf & "しかし、２人には子供がおりませんでした。"
        ElseIf Me.Label2.Text = "昔々、" & place & "に" & hito1 & "と" & hito2 & "が仲良く暮らしていました。" & vbCrLf & "しかし、２人には子供がおりませんでした。" Then
            Me.Label2.Text = "ある日、" & hito1 & "は山へ柴刈りに、" & hito2 & "は川へ洗濯に行きました。"
        ElseIf Me.Label2.Text = "ある日、" & hito1 & "は山へ柴刈りに、" & hito2 & "は川へ洗濯に行きました。" Then
            Me.Label2.Text = Me.Label2.Text & vbCrLf & hito2 & "が川で洗濯をしていると、川上から大きな" & food & "が流れてきました。"
        ElseIf Me.Label2.Text = "ある日、" & hito1 & "は山へ柴刈りに、" & hito2 & "は川へ洗濯に行きました。" & vbCrLf & hito2 & "が川で洗濯をしていると、川上から大きな" & food & "が流れてきました。" Then
            Me.Label2.Text = hito2 & "は" & food & "を拾いあげ家に持って帰りました。"
        ElseIf Me.Label2.Text = hito2 & "は" & food & "を拾いあげ家に持って帰りました。" Then
            Me.Label2.Text = hito1 & "が山から帰ってきて、" & food & "を見て、食べてみようと言いました。"
        ElseIf Me.Label2.Text = hito1 & "が山から帰ってきて、" & food & "を見て、食べてみようと言いました。" Then
            Me.Label2.Text = hito1 & "は" & mono & "で" & food & "を叩き割りました。"
        ElseIf Me.Label2.Text = hito1 & "は" & mono & "で" & food & "を叩き割りました。" Then
            Me.Label2.Text = Me.Label2.Text & vbCrLf & "すると中からとても" & adj & "男の子が出てきました。"
        ElseIf Me.Label2.Text = hito1 & "は" & mono & "で" & food & "を叩き割りました。" & vbCrLf & "すると中からとても" & adj & "男の子が出てきました。" Then
            Me.Label2.Text = "２人はその男の子を" & food & "から生まれたので、" & food & "太郎と名づけ、育てることにしました。"
        ElseIf Me.Label2.Text = "２人はその男の子を" & food & "から生まれたので、" & food & "太郎と名づけ、育てることにしました。" Then
            Me.Label2.Text = food & "太郎はすくすくと成長し、立派な九州男児になりました。"
        ElseIf Me.Label2.Text = food & "太郎はすくすくと成長し、立派な九州男児になりました。" Then
            Me.Label2.Text = "ある日、" & food & "太郎は" & hito3 & "退治に行きたいと言いました。" & vbCrLf & hito1 & "と" & hito2 & "にそれをとめる理由はありませんでした。"
        ElseIf Me.Label2.Text = "ある日、" & food & "太郎は" & hito3 & "退治に行きたいと言いました。" & vbCrLf & hito1 & "と" & hito2 & "にそれをとめる理由はありませんでした。" Then
            Me.Label2.Text = food & "太郎は、" & hito3 & "の家にたどり着きました。"
        ElseIf Me.Label2.Text = food & "太郎は、" & hito3 & "の家にたどり着きました。" Then
            Me.Label2.Text = food & "太郎はその家に住んでいる" & hito3 & "をぶっ殺し、たくさんの財宝をもって" & hito1 & "と" & hito2 & "のもとへ帰り、幸せに暮らしましたとさ。"
        ElseIf Me.Label2.Text = food & "太郎はその家に住んでいる" & hito3 & "をぶっ殺し、たくさんの財宝をもって" & hito1 & "と" & hito2 & "のもとへ帰り、幸せに暮らしましたとさ。" Then
            Me.Label2.Text = "めでたしめでたし"
        ElseIf Me.Label2.Text = "めでたしめでたし" Then
            ' Final step: shows the chosen saying as the moral, stops Timer2, restarts Timer1 and
            ' Timer3, and resets the idle frame.
            Me.Label2.Text = "この昔話を通じて一言" & vbCrLf & meigen
            Me.Timer2.Enabled = False
            Me.Timer1.Enabled = True
            Me.Timer3.Enabled = True
            picNo = 1
        Else
            ' Unrecognised text stops the story and resumes normal chatter. picNo keeps whatever
            ' value it has.
            Me.Timer2.Enabled = False
            Me.Timer1.Enabled = True
            Me.Timer3.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Advances the idle animation by one frame per tick. Other handlers resume chatter by enabling
    ''' only this timer, because it turns Timer1 back on.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' While Timer1 is off, the tick only re-enables it and draws no frame. The picture
        ' therefore changes one tick later.
        If Me.Timer1.Enabled = False Then
            Me.Timer1.Enabled = True
        ElseIf picNo = 1 Then

            ' Frame 1 shows PictureBox1 and hides every other picture. Frames 2 and 3 below show
            ' PictureBox3 and PictureBox4 in the same way, and then the cycle repeats.
            Me.PictureBox1.Visible = True
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False
            picNo = 2
        ElseIf picNo = 2 Then
            Me.PictureBox3.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False
            picNo = 3
        ElseIf picNo = 3 Then
            Me.PictureBox4.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False
            ' Wrapping back to 1 makes the cycle three frames long. Any other picNo value matches
            ' no branch and leaves the picture as it is.
            picNo = 1
        End If

    End Sub

    ''' <summary>
    ''' One-shot return to idling after a greeting or a meal reaction. It resets the frame, restarts
    ''' Timer3, and stops itself and Timer5.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        picNo = 1
        Me.Timer3.Enabled = True
        Me.Timer4.Enabled = False
        Me.Timer5.Enabled = False
    End Sub

    ''' <summary>
    ''' Same one-shot reset as Timer4, used after a saying is shown.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        picNo = 1
        Me.Timer3.Enabled = True
        Me.Timer5.Enabled = False
        Me.Timer4.Enabled = False
    End Sub

    ''' <summary>
    ''' Delivers the meal verdict drawn in Button3 on its first tick. Every branch stops Timer6 and
    ''' the Timer7 animation. The mild verdict (0 or 1) restarts Timer3 at once. The other values
    ''' show their own reaction picture, stop Timer3, and leave the return to idling to Timer4.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        ' mesiNo 0 and 1 share this verdict. The picture left by Timer7 stays up until Timer3's
        ' next tick.
        If mesiNo <= 1 Then
            Me.Label2.Text = "ふむ・・・まあまあな味だな。あともう少し塩味をきかせればいいんじゃないか？"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = True
        ElseIf mesiNo = 7 Then
            ' The message is built from today's month and day and the food named in Button3.
            Me.Label2.Text = "「この味がいいね」と俺が言ったから" & Month(Now) & "月" & DateAndTime.Day(Now) & "日は" & todayfood & "記念日"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = False

            ' Values 2 to 8 each show one reaction picture: 7 shows PictureBox10, 2 shows 12, 3
            ' shows 13, 4 shows 11, 5 shows 14, 6 shows 15 and 8 shows 7.
            Me.PictureBox10.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False

            ' Timer4 later resets picNo and restarts Timer3, ending the reaction picture.
            Me.Timer4.Enabled = True
        ElseIf mesiNo = 2 Then
            Me.Label2.Text = "おいおい何だよこれ、めっちゃうまいぞオイ。マジうんめぇ！！"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = False

            Me.PictureBox12.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False

            Me.Timer4.Enabled = True
        ElseIf mesiNo = 3 Then
            Me.Label2.Text = "何かこの飯臭くてまずいぞ。何入れたんだお前。"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = False

            Me.PictureBox13.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False

            Me.Timer4.Enabled = True
        ElseIf mesiNo = 4 Then
            Me.Label2.Text = "こんな飯が食えるかぁ！！"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = False

            Me.PictureBox11.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False

            Me.Timer4.Enabled = True

        ElseIf mesiNo = 5 Then
            Me.Label2.Text = "故郷の味がする・・・。" & vbCrLf & "川のせせらぎ、鳥の声・・・" & vbCrLf & "なんて懐かしいんだ・・・。"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = False

            Me.PictureBox14.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox15.Visible = False

            Me.Timer4.Enabled = True
        ElseIf mesiNo = 6 Then
            Me.Label2.Text = "(*´Д｀)ｂ Delicious！"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = False

            Me.PictureBox15.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False

            Me.Timer4.Enabled = True
        ElseIf mesiNo = 8 Then
            Me.Label2.Text = "げはぁ！！"
            Me.Timer6.Enabled = False
            Me.Timer7.Enabled = False
            Me.Timer3.Enabled = False

            Me.PictureBox7.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False

            Me.Timer4.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Eating animation. It swaps between PictureBox9 and PictureBox8 on each tick until Timer6
    ''' stops it.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick

        ' gohanNo is set to 1 by Button3, so the first frame is always PictureBox9.
        If gohanNo = 1 Then
            Me.PictureBox9.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox8.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False
            ' Toggling between 1 and 2 keeps the two frames alternating for as long as the timer
            ' runs.
            gohanNo = 2

        ElseIf gohanNo = 2 Then
            Me.PictureBox8.Visible = True
            Me.PictureBox1.Visible = False
            Me.PictureBox9.Visible = False
            Me.PictureBox3.Visible = False
            Me.PictureBox4.Visible = False
            Me.PictureBox5.Visible = False
            Me.PictureBox6.Visible = False
            Me.PictureBox7.Visible = False
            Me.PictureBox10.Visible = False
            Me.PictureBox11.Visible = False
            Me.PictureBox12.Visible = False
            Me.PictureBox13.Visible = False
            Me.PictureBox14.Visible = False
            Me.PictureBox15.Visible = False
            ' Back to 1, so the next tick shows PictureBox9 again.
            gohanNo = 1
        End If
    End Sub
End Class
