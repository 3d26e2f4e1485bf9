' Each job of Form1, driven as a user does: the form made and shown, its buttons clicked, and
' each modal box that a click opens answered by a timer that ticks inside the box's own loop.
Public Class Form1Tests
    ''' <summary>
    ''' Answers for the boxes a click opens, used in order by AnswerBox; Click fails if any are left
    ''' over.
    ''' </summary>
    Private ReadOnly replies As New Queue(Of String)
    ''' <summary>
    ''' The box answered last, so that a box still closing on a later tick is not answered a second
    ''' time.
    ''' </summary>
    Private answered As Form

    Private Shared Function Start() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Finds a direct child of the form by its Name; an unknown name gives Nothing, so reading Text
    ''' then throws.
    ''' </summary>
    Private Shared Function Text(form As Form, name As String) As String
        Return form.Controls(name).Text
    End Function

    ' Clicks a button; each box that the click opens takes the next answer: "" presses OK,
    ' Nothing presses Cancel, other text is typed into the box first.
    Private Sub Click(form As Form, name As String, ParamArray answers() As String)
        For Each answer In answers
            replies.Enqueue(answer)
        Next
        ' Start the timer before clicking, because PerformClick does not return until every box it
        ' opened has closed; the ticks run inside each box's own message loop.
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, AddressOf AnswerBox
            timer.Start()
            CType(form.Controls(name), Button).PerformClick()
        End Using
        ' If the click opened fewer boxes than answers were given, the unused answers stay queued
        ' and this fails.
        Assert.Empty(replies)
    End Sub

    Private Sub AnswerBox(sender As Object, e As EventArgs)
        ' The newest open form is taken to be the box waiting for an answer.
        Dim box = Application.OpenForms(Application.OpenForms.Count - 1)
        ' Skip the tick when Form1 itself is on top (no box yet), when the top box was already
        ' answered and is still closing, or when no answers are left.
        If TypeOf box Is Form1 OrElse box Is answered OrElse replies.Count = 0 Then Return
        answered = box
        Dim reply = replies.Dequeue()
        If reply Is Nothing Then
            box.CancelButton.PerformClick()
        Else
            ' The typed text goes to the control that has focus in the box; "" keeps what the box
            ' already shows.
            If reply <> "" Then box.ActiveControl.Text = reply
            box.AcceptButton.PerformClick()
        End If
    End Sub

    ' A picture whose pixel (x, y) has the gray level gray(x + y).
    Private Shared Function Picture(width As Integer, height As Integer, gray As Func(Of Integer, Integer)) As Bitmap
        Dim bmp As New Bitmap(width, height)
        For y = 0 To height - 1
            For x = 0 To width - 1
                ' Every pixel with the same x + y gets the same gray, so gray must return 0 to 255
                ' for each sum up to width + height - 2.
                bmp.SetPixel(x, y, Color.FromArgb(gray(x + y), gray(x + y), gray(x + y)))
            Next
        Next
        Return bmp
    End Function

    Private Sub SelectPicture(form As Form1, picture As Bitmap)
        ' The same temp file is overwritten on every call.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "picturetoword-test.png")
        picture.Save(path, Imaging.ImageFormat.Png)
        ' The first box is accepted as it is, and the path is typed into the second.
        Click(form, "Button2", "", path)
    End Sub

    Private Shared Sub Slide(form As Form1, value As Integer)
        Dim slider = CType(form.Controls("minidarkbox"), TrackBar)
        slider.Value = value
        ' Setting Value does not raise Scroll, so OnScroll is called through reflection. With 300
        ' the label shows 3, as the contrast test checks.
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(slider, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StartBuildsTableFromDefaultCharactersAndShowsContrast()
        Using form = Start()
            Dim inUse = Text(form, "alltextbox")
            Assert.StartsWith("使用中：　", inUse)
            Assert.True(inUse.Length >= 8, inUse)
            ' Each character after "使用中：" must appear in textinbox.
            Assert.All(inUse.Substring(4), Sub(c) Assert.Contains(c.ToString(), Text(form, "textinbox")))
            Assert.Equal("低<-對比度(2)->高", Text(form, "Label3"))
        End Using
    End Sub

    <Fact>
    Public Sub UsageButtonOpensInstructions()
        Using form = Start()
            Click(form, "Button6")
            Using usage = Application.OpenForms.OfType(Of Form2)().Single()
                Assert.Contains("轉換(Convert)", usage.Controls("TextBox1").Text)
            End Using
        End Using
    End Sub

    <Theory>
    <InlineData(1000, 600, 500, 300)>
    <InlineData(600, 1000, 300, 500)>
    <InlineData(800, 200, 500, 125)>
    <InlineData(200, 800, 125, 500)>
    <InlineData(40, 20, 40, 20)>
    Public Sub SelectScalesLongestSideToLimit(width As Integer, height As Integer, newWidth As Integer, newHeight As Integer)
        Using form = Start()
            SelectPicture(form, Picture(width, height, Function(g) 128))
            Assert.Equal(New Size(newWidth, newHeight), CType(form.Controls("PictureBox1"), PictureBox).Image.Size)
            Assert.Equal("選取完畢 請按轉換健", Text(form, "Label1"))
        End Using
    End Sub

    <Theory>
    <InlineData("100", 100)>
    <InlineData("abc", 300)>
    <InlineData(Nothing, 300)>
    Public Sub BoarderSetsLongestSideOfNextSelect(typed As String, newWidth As Integer)
        Using form = Start()
            Click(form, "Button4", typed)
            SelectPicture(form, Picture(300, 150, Function(g) 128))
            Assert.Equal(newWidth, CType(form.Controls("PictureBox1"), PictureBox).Image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertTurnsPixelsIntoCharactersAndCopyPutsTextOnClipboard()
        Using form = Start()
            Dim darkest = Text(form, "alltextbox").Last()
            ' g is x + y, so (0,0) and (1,1) are black and (1,0) and (0,1) are white, which gives
            ' the diagonal of darkest characters in expected.
            SelectPicture(form, Picture(2, 2, Function(g) If(g = 1, 255, 0)))
            Click(form, "Button1", "")
            ' A second Convert gives the same picture once, not twice.
            Click(form, "Button1", "")
            Dim expected = darkest & "　" & vbCrLf & "　" & darkest & vbCrLf
            Assert.Equal(expected, Text(form, "TextBox1"))
            Assert.Equal(expected, IO.File.ReadAllText(Application.StartupPath & "\Result.txt"))
            Assert.Equal("OK", Text(form, "Label1"))
            Click(form, "Button3")
            Assert.Equal(expected, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWithoutPictureOnlyWarnsAndCopyLeavesClipboard()
        ' The file is deleted and the clipboard seeded so the test can check that neither Convert
        ' nor Copy touches them.
        Dim result = Application.StartupPath & "\Result.txt"
        IO.File.Delete(result)
        Clipboard.SetText("before")
        Using form = Start()
            Click(form, "Button1", "")
            Assert.Equal(" ", Text(form, "TextBox1"))
            Assert.False(IO.File.Exists(result))
            Click(form, "Button3")
            Assert.Equal("before", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub AnalyzeBuildsTableFromTypedCharactersOnly()
        Using form = Start()
            form.Controls("textinbox").Text = "@#*+=-:."
            Click(form, "Button7")
            Dim inUse = Text(form, "alltextbox")
            Assert.StartsWith("使用中：　", inUse)
            Assert.All(inUse.Substring(5), Sub(c) Assert.Contains(c.ToString(), "@#*+=-:."))
            SelectPicture(form, Picture(1, 1, Function(g) 0))
            Click(form, "Button1", "")
            Assert.Contains(Text(form, "TextBox1")(0).ToString(), "@#*+=-:.")
        End Using
    End Sub

    <Fact>
    Public Sub ContrastSliderRebuildsTableAtOnce()
        Using form = Start()
            ' Every gray from 0 to 255 appears once, so any change to the table alters the text.
            SelectPicture(form, Picture(256, 1, Function(g) g))
            Click(form, "Button1", "")
            Dim atTwo = Text(form, "TextBox1")
            Slide(form, 300)
            Assert.Equal("低<-對比度(3)->高", Text(form, "Label3"))
            Click(form, "Button1", "")
            Assert.NotEqual(atTwo, Text(form, "TextBox1"))
        End Using
    End Sub

    <Fact>
    Public Sub CondarkWeighsChannelsByLuma()
        Using form As New Form1
            ' The weights round to 76, 150 and 29 out of 255: 255 × 0.299 ≈ 76.2, 255 × 0.587 ≈
            ' 149.7 and 255 × 0.114 ≈ 29.1.
            Assert.Equal(76, form.condark(255, 0, 0))
            Assert.Equal(150, form.condark(0, 255, 0))
            Assert.Equal(29, form.condark(0, 0, 255))
        End Using
    End Sub

    <Fact>
    Public Sub GettextdarkGivesWhiteForBlankAndClampsDarkAtZero()
        Using form = Start()
            ' The blank full-width space counts as pure white; after the slider reaches 400, the
            ' darkest character comes out at 0 and not below.
            Assert.Equal(255, form.gettextdark("　"))
            Slide(form, 400)
            Assert.Equal(0, form.gettextdark("䶵"))
        End Using
    End Sub

    <Fact>
    Public Sub EmptySlotsTakeNearestLighterCharacter()
        Using form = Start()
            form.Controls("textinbox").Text = "一䶵"
            Click(form, "Button7")
            Dim one As Integer = form.gettextdark("一"), dark As Integer = form.gettextdark("䶵")
            ' The five grays are 0, dark, dark + 1, one and one + 1. Each gray with no character
            ' of its own takes the nearest lighter one: 0 takes 䶵, dark + 1 takes 一, and one + 1
            ' takes the blank.
            SelectPicture(form, Picture(5, 1, Function(g) {0, dark, dark + 1, one, one + 1}(g)))
            Click(form, "Button1", "")
            Assert.Equal("䶵䶵一一　" & vbCrLf, Text(form, "TextBox1"))
        End Using
    End Sub
End Class
