Imports Xunit

''' <summary>The jobs of the window's buttons, each clicked as a user clicks it.</summary>
Public Class ButtonTests
    Inherits FormTest

    ''' <summary>
    ''' Runs in the new empty temp folder that FormTest makes, before any button is clicked or any
    ''' dialog is answered.
    ''' </summary>
    <Fact>
    Public Sub OpensInStartState()
        Assert.True(Pet.Button2.Visible AndAlso Pet.Button4.Visible AndAlso Pet.Button5.Visible)
        Assert.False(Pet.Button1.Visible OrElse Pet.Button3.Visible OrElse Pet.Button6.Visible OrElse Pet.TextBox1.Visible OrElse Pet.Label2.Visible)
        Assert.False(Pet.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub ResetWritesSeedFilesOnlyAfterYes()
        ' aisatu.txt holds its seed line plus one taught word, so answering the reset question No
        ' must leave both lines in place and keep Button6, the naming step's button, hidden.
        WriteLines("aisatu.txt", Seeds("aisatu.txt"), "こんにちは")
        Using dialogs As New DialogAnswerer(Pet, "No")
            Pet.Button2.PerformClick()
        End Using
        Assert.Equal({Seeds("aisatu.txt"), "こんにちは"}, IO.File.ReadAllLines("aisatu.txt"))
        Assert.False(Pet.Button6.Visible)

        ' Answered Yes, reset rewrites each of the eight vocabulary files in Seeds to its seed
        ' line alone, which drops the taught word, and it shows the name box filled with a default
        ' name.
        Using dialogs As New DialogAnswerer(Pet, "Yes")
            Pet.Button2.PerformClick()
        End Using
        For Each seed In Seeds
            Assert.Equal({seed.Value}, IO.File.ReadAllLines(seed.Key))
        Next
        Assert.True(Pet.Button6.Visible AndAlso Pet.TextBox1.Visible)
        Assert.Equal("ジョセフィーヌ", Pet.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub NamingSavesBothNamesAndStartsChatter()
        Using dialogs As New DialogAnswerer(Pet, "Yes")
            Pet.Button2.PerformClick()
        End Using
        ' An empty name makes Button6 show a single MsgBox, answered OK, and write no petname.txt.
        Pet.TextBox1.Text = ""
        Using dialogs As New DialogAnswerer(Pet, "OK")
            Pet.Button6.PerformClick()
            Assert.Equal({"何か入力しろよ"}, dialogs.Shown)
        End Using
        Assert.False(IO.File.Exists("petname.txt"))

        ' The user takes longer over the InputBox than the timers wait: none of them may read
        ' yourname.txt before it is written.
        Pet.Timer1.Interval = 10
        Pet.Timer3.Interval = 10
        Pet.TextBox1.Text = "ポチ"
        ' The user's name, たろう, is typed into the InputBox and OK is clicked. It must reach
        ' yourname.txt and the greeting in Label2, while the pet's name comes from TextBox1.
        Using dialogs As New DialogAnswerer(Pet, "たろう")
            Pet.Button6.PerformClick()
        End Using
        Assert.Equal("ポチ", IO.File.ReadAllText("petname.txt"))
        Assert.Equal("たろう", IO.File.ReadAllText("yourname.txt"))
        Assert.Equal("ポチ", Pet.Label3.Text)
        Assert.Equal("へえ、お前の名前はたろうか。まあよろしくな", Pet.Label2.Text)
        Assert.True(Pet.Button1.Visible AndAlso Pet.Button3.Visible AndAlso Pet.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub ResumeNeedsAllTenFiles()
        ' With every file but meigen.txt present, Button4 must refuse with a single MsgBox and
        ' leave the chatter off.
        WriteFiles()
        IO.File.Delete("meigen.txt")
        Using dialogs As New DialogAnswerer(Pet, "OK")
            Pet.Button4.PerformClick()
            Assert.Equal({"ファイルがありません。初期化して始めてください。"}, dialogs.Shown)
        End Using
        Assert.False(Pet.Button1.Visible OrElse Pet.Timer1.Enabled)

        ' With every file back, the resume is expected to open no dialog, so no answerer is set
        ' up. The greeting and Label3 come from the files that WriteFiles wrote.
        WriteFiles()
        Pet.Button4.PerformClick()
        Assert.Equal("おっす、久しぶり", Pet.Label2.Text)
        Assert.Equal("ポチ", Pet.Label3.Text)
        Assert.True(Pet.Button1.Visible AndAlso Pet.Button3.Visible AndAlso Pet.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub TaughtWordsEndUpInTheirCategories()
        WriteFiles()
        Pet.Button4.PerformClick()
        ' Button1 with an empty TextBox1 only complains. The category buttons, such as Button7,
        ' appear only once there is a word.
        Pet.Button1.PerformClick()
        Assert.Equal("何か書けよ", Pet.Label2.Text)
        Assert.False(Pet.Button7.Visible)

        Pet.TextBox1.Text = "こんにちは"
        Pet.Button1.PerformClick()
        ' Button7 files the word under greetings, so it is appended to aisatu.txt after the seed
        ' line.
        Pet.Button7.PerformClick()
        Assert.Equal("へえ、こんにちははあいさつの言葉なのか", Pet.Label2.Text)
        Pet.TextBox1.Text = "公園"
        Pet.Button1.PerformClick()
        ' Button10 files the word in place.txt instead.
        Pet.Button10.PerformClick()
        Assert.Equal("へえ、公園は場所なのか", Pet.Label2.Text)
        Assert.Equal({Seeds("aisatu.txt"), "こんにちは"}, IO.File.ReadAllLines("aisatu.txt"))
        Assert.Equal({Seeds("place.txt"), "公園"}, IO.File.ReadAllLines("place.txt"))
        ' After each word is filed, the box is emptied and every category button is hidden, which
        ' leaves Button1 ready for the next word.
        Assert.Equal("", Pet.TextBox1.Text)
        Assert.False(Pet.Button7.Visible OrElse Pet.Button10.Visible OrElse Pet.Button13.Visible)
        Assert.True(Pet.Button1.Visible)
    End Sub

    <Fact>
    Public Sub FedFoodIsKeptAndJudged()
        WriteFiles()
        Pet.Button4.PerformClick()
        ' An empty answer to the food InputBox is rejected: Label2 complains and food.txt keeps
        ' only its seed line.
        Using dialogs As New DialogAnswerer(Pet, "")
            Pet.Button3.PerformClick()
        End Using
        Assert.Equal("何か食わせろよ", Pet.Label2.Text)
        Assert.Equal({Seeds("food.txt")}, IO.File.ReadAllLines("food.txt"))

        ' A real answer is appended to food.txt and starts the meal, whose verdict comes from a
        ' Timer6 tick.
        Using dialogs As New DialogAnswerer(Pet, "カレー")
            Pet.Button3.PerformClick()
        End Using
        Assert.Equal("今日の飯はカレーか。味は・・・と。", Pet.Label2.Text)
        Assert.Equal({Seeds("food.txt"), "カレー"}, IO.File.ReadAllLines("food.txt"))
        ' Every verdict, each its own branch of Timer6_Tick, must end the meal.
        Dim verdicts = {"ふむ・・・まあまあな味だな。あともう少し塩味をきかせればいいんじゃないか？",
            "「この味がいいね」と俺が言ったから" & Now.Month & "月" & Now.Day & "日はカレー記念日",
            "おいおい何だよこれ、めっちゃうまいぞオイ。マジうんめぇ！！", "何かこの飯臭くてまずいぞ。何入れたんだお前。",
            "こんな飯が食えるかぁ！！", "故郷の味がする・・・。" & vbCrLf & "川のせせらぎ、鳥の声・・・" & vbCrLf & "なんて懐かしいんだ・・・。",
            "(*´Д｀)ｂ Delicious！", "げはぁ！！"}
        ' seen gathers the distinct verdicts. Each meal waits for Timer6 to stop, checks that
        ' Timer7 is off too, and then feeds カレー again until all eight verdicts have appeared.
        Dim seen As New HashSet(Of String)
        Pet.Timer6.Interval = 10
        ' 100 meals bound the loop. If they still miss one of the eight verdicts, the count check
        ' after the loop fails.
        For meal = 1 To 100
            ' Pump gives up after 20 seconds, so a meal that never ends shows up as Timer6 still
            ' being enabled.
            Pump(Function() Not Pet.Timer6.Enabled)
            Assert.Contains(Pet.Label2.Text, verdicts)
            Assert.False(Pet.Timer6.Enabled OrElse Pet.Timer7.Enabled)
            seen.Add(Pet.Label2.Text)
            If seen.Count = verdicts.Length Then Exit For
            Using dialogs As New DialogAnswerer(Pet, "カレー")
                Pet.Button3.PerformClick()
            End Using
        Next
        Assert.Equal(verdicts.Length, seen.Count)
    End Sub
End Class
