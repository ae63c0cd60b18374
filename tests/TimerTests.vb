Imports Xunit

''' <summary>What the timers do by themselves once a saved pet is resumed: chatter, story and idle frames.</summary>
Public Class TimerTests
    Inherits FormTest

    ''' <summary>The lines that Timer1_Tick says when a word it needs is not taught.</summary>
    Private Shared ReadOnly StockLines As String() = {"あしたはあしたのクソが出る", "人の名前教えてくれよ", "何か言葉教えてくれよ",
        "俺って全然言葉知らないんだよね。だからたろうが何か教えてくれよ。"}

    Private ReadOnly taught As New Dictionary(Of String, String()) From {
        {"aisatu.txt", {"こんにちは"}}, {"mono.txt", {"りんご", "石", "本"}}, {"hito.txt", {"太郎", "花子"}},
        {"place.txt", {"公園", "駅", "海"}}, {"v.txt", {"走り"}}, {"adj.txt", {"白い", "赤い", "大きい"}},
        {"meigen.txt", {"急がば回れ", "時は金なり", "塵も積もれば山となる"}}, {"food.txt", {"カレー", "桃", "栗"}}}

    ''' <summary>Resumes the pet with every timer ticking as fast as it can.</summary>
    Private Sub ResumeFast()
        Pet.Button4.PerformClick()
        For Each petTimer In {Pet.Timer1, Pet.Timer2, Pet.Timer3, Pet.Timer4, Pet.Timer5}
            petTimer.Interval = 1
        Next
    End Sub

    <Fact>
    Public Sub ChatterSpeaksFromTaughtWords()
        ' Each tick must say something: Label2 is emptied after it is read.
        Dim said As New List(Of String)
        AddHandler Pet.Timer1.Tick, Sub()
                                        said.Add(Pet.Label2.Text)
                                        Pet.Label2.Text = ""
                                    End Sub
        WriteFiles()
        ResumeFast()
        Pump(Function() said.Count >= 200)
        Dim untaught = Seeds.Values.Concat(StockLines)
        Assert.All(said, Sub(line) Assert.Contains(line, untaught))

        ' Five people, and no saying yet, so that gossip is frequent and no story starts.
        taught("hito.txt") = {"太郎", "花子", "次郎", "三郎", "四郎"}
        taught.Remove("meigen.txt")
        WriteFiles(taught)
        said.Clear()
        Pump(Function() said.Count >= 1000, 60)
        Dim words = taught.Values.SelectMany(Function(w) w)
        Assert.All(said, Sub(line) Assert.True(untaught.Contains(line) OrElse words.Any(Function(w) line.Contains(w)), line))
        Assert.Contains("たろう　こんにちは", said)
        Assert.Contains(said, Function(line) line.EndsWith("って付き合ってるらしいな。"))
    End Sub

    <Fact>
    Public Sub StoryIsToldFromTaughtWords()
        Dim ticks = 0
        AddHandler Pet.Timer1.Tick, Sub() ticks += 1
        Dim texts As New List(Of String)
        AddHandler Pet.Label2.TextChanged, Sub() texts.Add(Pet.Label2.Text)
        WriteFiles(taught)
        ResumeFast()
        Pump(Function() ticks >= 150)
        Assert.Contains("何か言葉教えてくれよ", texts)
        Assert.DoesNotContain("今から俺が昔話をしてやろう。", texts)

        taught("hito.txt") = {"太郎", "花子", "次郎", "三郎", "四郎", "五郎"}
        WriteFiles(taught)
        Dim resumed As Boolean? = Nothing
        AddHandler Pet.Timer2.Tick, Sub() If Pet.Label2.Text.StartsWith("この昔話を通じて一言") Then resumed = Pet.Timer1.Enabled AndAlso Pet.Timer3.Enabled
        Pump(Function() resumed.HasValue, 60)
        Assert.True(resumed)
        Dim ending = texts.FindIndex(Function(line) line.StartsWith("この昔話を通じて一言"))
        Assert.Equal(15, ending - texts.LastIndexOf("今から俺が昔話をしてやろう。", ending))
        Assert.Equal("めでたしめでたし", texts(ending - 1))
        Assert.Contains(texts(ending), taught("meigen.txt").Select(Function(saying) "この昔話を通じて一言" & vbCrLf & saying))
    End Sub

    <Fact>
    Public Sub IdleAnimationCyclesFrames()
        WriteFiles()
        Pet.Button4.PerformClick()
        Pet.Timer1.Enabled = False
        Pet.PictureBox5.Visible = True
        Dim pictures = {Pet.PictureBox1, Pet.PictureBox3, Pet.PictureBox4, Pet.PictureBox5, Pet.PictureBox6, Pet.PictureBox7,
            Pet.PictureBox8, Pet.PictureBox9, Pet.PictureBox10, Pet.PictureBox11, Pet.PictureBox12, Pet.PictureBox13,
            Pet.PictureBox14, Pet.PictureBox15}
        Dim frames As New List(Of String)
        AddHandler Pet.Timer3.Tick, Sub()
                                        frames.Add(Pet.Timer1.Enabled & " " & String.Join(",", pictures.Where(Function(p) p.Visible).Select(Function(p) p.Name)))
                                        If frames.Count = 5 Then Pet.Timer3.Enabled = False
                                    End Sub
        Pet.Timer3.Interval = 10
        Pump(Function() frames.Count = 5)
        ' The first tick only turns Timer1 on; the leftover pose goes with the first frame.
        Assert.Equal({"True PictureBox1,PictureBox5", "True PictureBox1", "True PictureBox3", "True PictureBox4", "True PictureBox1"}, frames)
    End Sub
End Class
