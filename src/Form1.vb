Public Class Form1
    Dim path2, tmp As String
    Dim ProcID As Integer
    Dim Reader As System.IO.StreamReader
    Dim Encode As System.Text.Encoding
    Dim xmax As Object = 0
    Dim xmin As Object = 2000
    Dim ymax As Object = 0
    Dim ymin As Object = 2000
    Dim i As Object = 0
    Dim j As Object = 0
    Dim num As Integer
    Dim frag3 As Object = 0
    Dim frag As Object = 0
    Dim hitfrag As Object = 0
    Dim xdisd, ydisd As Double
    Dim min As Object = 1000
    Dim minnum As Integer
    Dim Button2 As New Button()
    Dim frag2 As Object = 0
    Dim mode As Object = 0

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ProcID = Shell("C:\Program Files\KSD\PCTalker\PCTalker.exe", AppWinStyle.NormalFocus)

        path.Text = "C:\TVG\CONTENTS\トップページ.html"
        WebBrowser.Navigate(path.Text)


    End Sub

    Private Sub WebBrowser_NavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles WebBrowser.NavigateComplete2
        path.Text = e.uRL.ToString
        path.Text = path.Text.Replace("file:///", "")
        path.Text = path.Text.Replace("/", "\")
        ' After landing on the fallback page, the box shows the address that failed again, which
        ' NavigateError saved in tmp.
        If (path.Text = "C:\TVG\CHANGE.html") Then
            path.Text = tmp
        End If

        ' The page is read as Shift-JIS text into Dname.
        Encode = System.Text.Encoding.GetEncoding("Shift-JIS")
        Try
            Reader = New System.IO.StreamReader(path.Text, Encode)
        Catch
            ' A web page is no local file to read, so it leaves Dname empty.
            Dname.Clear()
            Exit Sub
        End Try
        Dname.Text = Reader.ReadToEnd
        ' Comment openers are removed and each ">" becomes a run of full-width spaces.
        Dname.Text = Dname.Text.Replace("<!--", "")
        Dname.Text = Dname.Text.Replace(">", "　　　　　　　　　　　　　　　")
        Reader.Close()

    End Sub

    Private Sub WebBrowser_NavigateError(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateErrorEvent) Handles WebBrowser.NavigateError
        ' The failed address must be saved before navigating away, because NavigateComplete2 and
        ' the NumPad5 key both read it back from tmp.
        tmp = path.Text
        WebBrowser.Navigate("C:\TVG\CHANGE.html")
        Input.ReadOnly = False
        modebutton.Text = "触図切り替えモード"
        modebutton.Focus()
        ' Sleep blocks the UI thread, so the form stays frozen for two seconds before mode
        ' changes.
        Threading.Thread.Sleep(2000)
        ' Mode 1 means Input is writable and waits for a typed address.
        mode = 1

    End Sub

    Private Sub Input_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Input.KeyDown
        ' In mode 1, NumPad5 cancels typing and reloads the failed address from tmp.
        If (e.KeyCode = Keys.NumPad5) Then
            If (mode = 1) Then
                Input.ReadOnly = True
                modebutton.Text = "音声案内モード"
                modebutton.Focus()
                Threading.Thread.Sleep(2300)
                Input.Clear()
                WebBrowser.Navigate(tmp)
                mode = 0
            End If
        End If

        If (e.KeyCode = Keys.Enter) Then
            If (mode = 1) Then
                Input.ReadOnly = True
                ' Navigation must read Input.Text before Clear empties it.
                WebBrowser.Navigate(Input.Text)
                Input.Clear()
                modebutton.Text = "音声案内モード"
                modebutton.Focus()
                Threading.Thread.Sleep(1300)
                WebBrowser.Focus()
                mode = 0
            End If
        End If

    End Sub

    Private Sub WebBrowser_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles WebBrowser.DocumentComplete
        ' The first DocumentComplete only sets frag2, and every later one moves focus to Input.
        If (frag2 = 0) Then
            frag2 = 1
        ElseIf (frag2 = 1) Then
            Input.Focus()
        End If


    End Sub

End Class
