Imports System.IO
Imports Xunit

''' <summary>
''' Drives Form1 as the program shows it, in a new working folder. The test pictures differ in width,
''' so a shown picture's width tells which file it is; a ○ or × mark is wider than any of them.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly home As String = Environment.CurrentDirectory
    Private form As Form1

    Public Sub New()
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        Environment.CurrentDirectory = home
        Directory.Delete(work, True)
    End Sub

    ' One picture a width, saved as .jpg, .png and .gif in turn.
    Private Shared Sub MakePictures(folder As String, ParamArray widths() As Integer)
        Directory.CreateDirectory(folder)
        Dim formats() As Imaging.ImageFormat = {Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png, Imaging.ImageFormat.Gif}
        For i = 0 To widths.Length - 1
            Using picture As New Bitmap(widths(i), 10)
                picture.Save(Path.Combine(folder, widths(i) & "." & {"jpg", "png", "gif"}(i Mod 3)), formats(i Mod 3))
            End Using
        Next
    End Sub

    Private Sub Open()
        form = New Form1
        form.Show()
        Application.DoEvents()
    End Sub

    ' Pumps the window's messages until done() holds or the seconds are over; returns done().
    Private Shared Function WaitFor(done As Func(Of Boolean), seconds As Double) As Boolean
        Dim limit = Date.Now.AddSeconds(seconds)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ' Presses OK or Cancel on the folder dialog that the next click opens.
    Private Sub AnswerDialog(ok As Boolean)
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot form)
                If dialog Is Nothing Then Return
                poll.Dispose()
                Dim button = If(ok, dialog.AcceptButton, dialog.CancelButton)
                button.PerformClick()
            End Sub
        poll.Start()
    End Sub

    ' A mark is told by its centre: the ○ and × pictures differ there.
    Private Shared Function Centre(picture As Image) As Color
        Return CType(picture, Bitmap).GetPixel(picture.Width \ 2, picture.Height \ 2)
    End Function

    <Fact>
    Public Sub StartListsTheCardSetsAndOpensWithoutCardFolder()
        Open()
        Assert.True(form.Visible)
        Assert.Empty(form.LstCard.Items)
        form.Dispose()

        MakePictures(Path.Combine(work, "Card", "animals"), 10, 20)
        MakePictures(Path.Combine(work, "Card", "fruits"), 30, 40)
        Open()
        Assert.Equal({"animals", "fruits"}, form.LstCard.Items.Cast(Of String).OrderBy(Function(name) name))
    End Sub

    <Fact>
    Public Sub ChoosingACardSetShowsAQuestionFromThatSet()
        MakePictures(Path.Combine(work, "Card", "animals"), 10, 20, 30)
        MakePictures(Path.Combine(work, "Card", "fruits"), 40, 50)
        MakePictures(Path.Combine(work, "Card", "single"), 60)
        Open()
        form.LstCard.SelectedItem = "animals"

        Dim left = form.BtnL.BackgroundImage.Width, right = form.BtnR.BackgroundImage.Width
        Assert.NotEqual(left, right)
        Assert.Contains(form.PicMondai.Image.Width, {left, right})
        Assert.Subset(New HashSet(Of Integer)({10, 20, 30}), New HashSet(Of Integer)({left, right}))

        ' A set of one picture shows it on both cards and does not hang.
        form.LstCard.SelectedItem = "single"
        Assert.Equal({60, 60, 60}, {form.PicMondai.Image.Width, form.BtnL.BackgroundImage.Width, form.BtnR.BackgroundImage.Width})
    End Sub

    <Fact>
    Public Sub ReadingAFolderShowsAQuestionOnlyFromPictures()
        MakePictures(work, 10, 20, 30)
        Open()
        AnswerDialog(ok:=True)
        form.BtnRead.PerformClick()
        Dim shown = form.PicMondai.Image
        Assert.Contains(shown.Width, {10, 20, 30})

        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(work, "empty")).FullName
        AnswerDialog(ok:=True)
        form.BtnRead.PerformClick()
        Assert.Same(shown, form.PicMondai.Image)

        Environment.CurrentDirectory = work
        AnswerDialog(ok:=False)
        form.BtnRead.PerformClick()
        Assert.Same(shown, form.PicMondai.Image)
    End Sub

    <Fact>
    Public Sub AnswerShowsTheMarkThenTheNextQuestionOnce()
        MakePictures(Path.Combine(work, "Card", "pair"), 10, 20)
        Open()
        form.LstCard.SelectedItem = "pair"

        ' Questions are drawn at random: answer both cards, the left by click and the right by
        ' the R key, on new questions until the left card has shown both its ○ and its ×.
        Const WM_KEYDOWN = &H100
        Dim leftOutcomes As New HashSet(Of Boolean)
        For question = 1 To 30
            form.BtnNext.PerformClick()
            Dim leftCorrect = form.BtnL.BackgroundImage.Width = form.PicMondai.Image.Width
            form.BtnL.PerformClick()
            form.LstCard.WindowTarget.OnMessage(Message.Create(form.LstCard.Handle, WM_KEYDOWN, New IntPtr(Keys.R), IntPtr.Zero))
            Assert.Equal(Centre(If(leftCorrect, My.Resources.maru, My.Resources.batu)), Centre(form.BtnL.BackgroundImage))
            Assert.Equal(Centre(If(leftCorrect, My.Resources.batu2, My.Resources.maru2)), Centre(form.BtnR.BackgroundImage))
            leftOutcomes.Add(leftCorrect)
            If leftOutcomes.Count = 2 Then Exit For
        Next
        Assert.Equal(2, leftOutcomes.Count)

        Dim answered = Date.Now
        Assert.True(WaitFor(Function() form.BtnL.BackgroundImage.Width <= 20, 5))
        Assert.InRange((Date.Now - answered).TotalSeconds, 2.5, 5)
        Dim shown = form.PicMondai.Image
        WaitFor(Function() False, 3.5)
        Assert.Same(shown, form.PicMondai.Image)
    End Sub

    <Fact>
    Public Sub NextShowsAnotherQuestionAtOnceAndCancelsTheAdvance()
        MakePictures(Path.Combine(work, "Card", "pair"), 10, 20)
        Open()
        form.BtnNext.PerformClick()
        Assert.Null(form.PicMondai.Image)

        form.LstCard.SelectedItem = "pair"
        form.BtnR.PerformClick()
        Dim answered = form.PicMondai.Image
        form.BtnNext.PerformClick()
        Dim shown = form.PicMondai.Image
        Assert.NotSame(answered, shown)
        Assert.True(form.BtnR.BackgroundImage.Width <= 20)
        WaitFor(Function() False, 3.5)
        Assert.Same(shown, form.PicMondai.Image)
    End Sub

    <Fact>
    Public Sub EndClosesTheWindow()
        Open()
        form.BtnEnd.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

End Class
