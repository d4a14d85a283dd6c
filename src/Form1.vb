' Runs a picture-matching quiz: a folder of jpg, png and gif images becomes a path list, two
' distinct images are drawn at random for the left and right cards, and the one with the larger
' index is also shown as the question. The folder comes either from a subfolder of Card picked in
' LstCard or from a folder dialog; both paths reset stPrompt, build the list with MakeMondai, then
' call ChoiceMondai and ShowMondai in that order. Answering by button or key marks the card, plays
' a sound and starts a three-second timer whose tick, or BtnNext, draws the next pair.
Imports System.IO

Public Class Form1
    Dim timer As Timer '消し去り防止用タイマー変数
    ''' <summary>
    ''' Newline-joined image paths of the current set; while it is Nothing no set is loaded, and the
    ''' timer tick and BtnNext skip drawing.
    ''' </summary>
    Dim stPrompt As String
    ''' <summary>
    ''' One image path per element as filled by MakeMondai, followed by one extra slot left as
    ''' Nothing.
    ''' </summary>
    Dim line() As String
    ''' <summary>
    ''' Number of real paths in line, used as the exclusive upper bound for random draws.
    ''' </summary>
    Dim count As Integer
    Dim nRandom As New Random '変数nRandomのインスタンスを作成
    Dim nMondai As Integer  '表示してある問題は何番？
    Dim L1 As Integer       '左のカード
    Dim R1 As Integer       '右のカード

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KeyPreview = True       'キー入力をForm1で受付（グローバルキー）
        '消し去り防止用のタイマーのイニシャライザー
        timer = New Timer
        ' After an answer the circle or cross mark stays for 3000 ms before the next question
        ' replaces it.
        timer.Interval = 3000
        ' Tick comes from the Windows Forms timer and is raised on the UI thread, so Next_Mondai
        ' can update controls directly; VB's relaxed delegate binding allows a handler with no
        ' parameters.
        AddHandler timer.Tick, AddressOf Next_Mondai

        'カードが存在する場合は、ReadCard
        Call ReadCard()

        LblDescribe.Text = "上と同じ絵はどっちですか。あお、Ｌキーまたは、あか、Ｒキーを押してえらびましょう"
    End Sub
    ''' <summary>
    ''' Fileの読み込み
    ''' </summary>
    Private Sub ReadCard()

        Dim d As Integer
        Dim stFoldPath As String = System.Environment.CurrentDirectory & "\Card"
        Try

            ' Throws when the Card folder does not exist; the catch then leaves the list as it
            ' was, since Clear has not yet run.
            Dim Dirs() As String = IO.Directory.GetDirectories(stFoldPath)

            LstCard.Items.Clear()
            For d = 0 To Dirs.Length - 1

                ' Keeps only the text after the last directory separator, the folder name;
                ' LstCard_SelectedIndexChanged rebuilds the full path from it.
                LstCard.Items.Add(Path.GetFileName(Dirs(d)))

            Next
        Catch

            Console.WriteLine("Cardフォルダーがありません。\nCardフォルダーにカードを保存するフォルダーを作成してJPGファイルを保存してください")
        End Try

    End Sub
    ''' <summary>
    ''' \問題を選択randomize
    ''' </summary>
    Private Sub ChoiceMondai()
        ' Next(count) yields 0 to count - 1, so the trailing Nothing slot of line is never drawn.
        L1 = nRandom.Next(count)
        ' With a single image every draw equals L1, so the loop stops at once and both cards show
        ' that image.
        Do
            R1 = nRandom.Next(count)
        Loop While L1 = R1 AndAlso count > 1

    End Sub
    ''' <summary>
    ''' 問題を画面に表示する
    ''' </summary>
    Private Sub ShowMondai()
        '//問題の画像処理
        If L1 < R1 Then
            ' The question is whichever card drew the larger index, e.g. L1 = 2 and R1 = 0 give
            ' nMondai = 2, making the left card correct.
            nMondai = R1
        Else
            nMondai = L1
        End If
        ' An Image reads its stream for as long as it is shown, so each file is read whole into a
        ' memory stream that stays open; the file is closed at once, even when it holds no picture.
        Dim msMondai As New MemoryStream(File.ReadAllBytes(line(nMondai)))
        Me.PicMondai.Image = Image.FromStream(msMondai)

        Dim msMondaiL As New MemoryStream(File.ReadAllBytes(line(L1)))
        Me.BtnL.BackgroundImage = Image.FromStream(msMondaiL)

        Dim msMondaiR As New MemoryStream(File.ReadAllBytes(line(R1)))
        Me.BtnR.BackgroundImage = Image.FromStream(msMondaiR)


    End Sub

    ''' <summary>
    ''' 問題文を作成(promptを配列に代入)
    ''' </summary>
    Private Sub MakeMondai(ByVal stMondai As String)
        Dim stEach As String
        '//追加オブジェクトStringreaderのインスタンスを作成
        Dim st As New StringReader(stMondai)
        ' First pass only counts lines; VB's = treats an empty string as equal to Nothing, so a
        ' blank line ends the count as well.
        count = 0
        Do
            stEach = st.ReadLine
            If stEach = Nothing Then Exit Do
            count += 1

        Loop
        ' With three paths the count is 3, and ReDim line(3) makes indices 0 to 3; the second pass
        ' fills 0 to 2, stores Nothing in 3, and leaves count at 3 again.
        ReDim line(count)
        count = 0

        st.Dispose()
        ' A fresh reader is needed because the first one is already at the end of the text.
        st = New StringReader(stMondai)
        Do
            line(count) = st.ReadLine
            If line(count) = Nothing Then Exit Do
            count += 1
        Loop

    End Sub

    Private Sub Next_Mondai()
        ' Acting only while enabled and then disabling makes each answer advance the question at
        ' most once.
        If timer.Enabled = True Then
            timer.Enabled = False
            If stPrompt <> Nothing Then
                ChoiceMondai()
                ShowMondai()
            End If
        End If

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub taku2End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnd.Click, おわるToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F or L focus the left card, J or R the right; gaining focus raises the button's Enter
        ' event, which answers.
        Select Case e.KeyCode
            Case Keys.F
                BtnL.Focus()
            Case Keys.J
                BtnR.Focus()
            Case Keys.L
                BtnL.Focus()
            Case Keys.R
                BtnR.Focus()
        End Select
    End Sub


    Private Sub BtnL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnL.Enter
        ' PerformClick raises Click, so keyboard and mouse answers share the same marking code.
        BtnL.PerformClick()
    End Sub

    Private Sub BtnR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnR.Enter
        BtnR.PerformClick()
    End Sub

    Private Sub BtnR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnR.Click
        ' The correct card is the one whose index equals nMondai; the mark image replaces the card
        ' until ShowMondai runs again.
        If R1 = nMondai Then
            BtnR.BackgroundImage = My.Resources.maru2
            My.Computer.Audio.Play(My.Resources.smaru, AudioPlayMode.Background)
        Else
            BtnR.BackgroundImage = My.Resources.batu2
            My.Computer.Audio.Play(My.Resources.sbatu, AudioPlayMode.Background)
        End If

        ' Moving focus away means the next key press for this side enters the button again and
        ' raises Enter; the timer then schedules the next question.
        BtnNext.Focus()
        timer.Start()
    End Sub

    Private Sub BtnL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnL.Click
        If L1 = nMondai Then
            BtnL.BackgroundImage = My.Resources.maru
            My.Computer.Audio.Play(My.Resources.smaru, AudioPlayMode.Background)
        Else
            BtnL.BackgroundImage = My.Resources.batu
            My.Computer.Audio.Play(My.Resources.sbatu, AudioPlayMode.Background)
        End If

        BtnNext.Focus()
        timer.Start()
    End Sub

    Private Sub MondaiRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click, よみこむToolStripMenuItem.Click
        Dim fld As New FolderBrowserDialog
        ' 初期表示するディレクトリを設定する
        fld.SelectedPath = Directory.GetCurrentDirectory
        ' Cancelling keeps the loaded set and shows no new question.
        If fld.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Cleared first so paths from the previous set are not appended to.
            stPrompt = Nothing
            Dim stFilename As String
            Dim stFoldPath As String = fld.SelectedPath
            ' Entries are joined jpg first, then png, then gif, which fixes each image's index in
            ' line.
            For Each stFilename In Directory.GetFileSystemEntries(stFoldPath, "*.jpg")
                stPrompt = stPrompt & stFilename & Environment.NewLine
            Next stFilename
            For Each stFilename In Directory.GetFileSystemEntries(stFoldPath, "*.png")
                stPrompt = stPrompt & stFilename & Environment.NewLine
            Next stFilename
            For Each stFilename In Directory.GetFileSystemEntries(stFoldPath, "*.gif")
                stPrompt = stPrompt & stFilename & Environment.NewLine
            Next stFilename
            '配列へ変換
            If stPrompt <> Nothing Then
                ' When the folder holds none of the three types nothing is drawn and the previous
                ' cards remain on screen.
                Call MakeMondai(stPrompt)
                Call ChoiceMondai()
                Call ShowMondai()
            End If
        End If
        fld.Dispose()
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        ' Stopping the timer keeps a pending tick from advancing a second time after this click.
        timer.Stop()
        If stPrompt <> Nothing Then
            ChoiceMondai()
            ShowMondai()
        End If
    End Sub

    Private Sub LstCard_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles LstCard.SelectedIndexChanged
        Dim stFilename As String
        ' The list item is only the folder name, so the path is rebuilt under the Card folder of
        ' the current directory.
        Dim stFoldPath As String = Directory.GetCurrentDirectory + "\Card\" + LstCard.SelectedItem

        stPrompt = Nothing

        For Each stFilename In Directory.GetFileSystemEntries(stFoldPath, "*.jpg")
            stPrompt = stPrompt & stFilename & Environment.NewLine
        Next stFilename
        For Each stFilename In Directory.GetFileSystemEntries(stFoldPath, "*.png")
            stPrompt = stPrompt & stFilename & Environment.NewLine
        Next stFilename
        For Each stFilename In Directory.GetFileSystemEntries(stFoldPath, "*.gif")
            stPrompt = stPrompt & stFilename & Environment.NewLine
        Next stFilename

        '配列へ変換
        If stPrompt <> Nothing Then
            ' An empty folder leaves stPrompt as Nothing, so the old cards stay while the timer
            ' and BtnNext do nothing.
            Call MakeMondai(stPrompt)
            Call ChoiceMondai()
            Call ShowMondai()
        End If
    End Sub

End Class
