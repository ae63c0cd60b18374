Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The program works in the current folder, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of every test: a shown Form1 whose current folder is a new empty temp folder.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly oldFolder As String = IO.Directory.GetCurrentDirectory()
    Protected ReadOnly Pet As mypet.Form1

    Protected Sub New()
        IO.Directory.CreateDirectory(folder)
        IO.Directory.SetCurrentDirectory(folder)
        Pet = New mypet.Form1()
        Pet.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Pet.Close()
        IO.Directory.SetCurrentDirectory(oldFolder)
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>Runs the message loop, so that the timers tick, until done is true or time is up.</summary>
    Protected Sub Pump(done As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim deadline = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    ''' <summary>The seed line of each vocabulary file, as reset writes it.</summary>
    Protected Shared ReadOnly Seeds As New Dictionary(Of String, String) From {
        {"aisatu.txt", "あいさつ教えてくれよ"}, {"mono.txt", "ものの名前でも教えてくれよ"},
        {"hito.txt", "人の名前教えてくれよ"}, {"place.txt", "場所教えろや"},
        {"v.txt", "動作とかしたいから動詞教えろ。ただし連用形だぞ？"}, {"adj.txt", "修飾したいから形容詞教えてくれ"},
        {"meigen.txt", "名言とか格言ってかっこいいよなあ。お前何か教えろよ"}, {"food.txt", "腹減ったＹＯ！何か食わせろＹＯ！"}}

    ''' <summary>
    ''' Writes the ten files of a saved pet ポチ and its user たろう: each vocabulary file holds its seed
    ''' line, then the words taught for it.
    ''' </summary>
    Protected Shared Sub WriteFiles(Optional taught As Dictionary(Of String, String()) = Nothing)
        IO.File.WriteAllText("petname.txt", "ポチ")
        IO.File.WriteAllText("yourname.txt", "たろう")
        For Each seed In Seeds
            Dim words As String() = {}
            If taught IsNot Nothing AndAlso taught.ContainsKey(seed.Key) Then words = taught(seed.Key)
            WriteLines(seed.Key, {seed.Value}.Concat(words).ToArray())
        Next
    End Sub

    ''' <summary>Writes a file as the program does: one line each, each ended by a line break.</summary>
    Protected Shared Sub WriteLines(name As String, ParamArray lines As String())
        IO.File.WriteAllText(name, String.Concat(lines.Select(Function(line) line & vbCrLf)))
    End Sub
End Class

''' <summary>
''' Answers the MsgBox and InputBox dialogs that Form1 opens, in turn, from a WinForms timer that
''' ticks in the dialog's own message loop. An InputBox gets its answer typed and OK clicked; a
''' MsgBox gets the button whose text is the answer. A dialog with no answer left is closed.
''' Shown keeps the message of each dialog answered.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Private ReadOnly owner As Form
    Private ReadOnly answers As Queue(Of String)
    Private WithEvents ticker As New Timer With {.Interval = 200}
    Friend ReadOnly Shown As New List(Of String)

    Friend Sub New(owner As Form, ParamArray answers As String())
        Me.owner = owner
        Me.answers = New Queue(Of String)(answers)
        ticker.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If dialog Is owner Then Continue For
            Dim reply = If(answers.Count > 0, answers.Dequeue(), Nothing)
            Dim box = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
            If box IsNot Nothing Then
                Shown.Add(dialog.Controls.OfType(Of Label)().First().Text)
                box.Text = reply
                reply = "OK"
            Else
                ' Mono's MessageBox paints its message itself, from this field.
                Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog))))
            End If
            Dim button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = reply)
            If button Is Nothing Then dialog.Close() Else button.PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
