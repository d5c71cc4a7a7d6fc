Imports System.IO
Imports System.Windows.Forms
Imports ObrowserV3
Imports Xunit

Public Class Form1Tests
    Const Top As String = "C:\TVG\CONTENTS\トップページ.html"
    Const NextPage As String = "C:\TVG\CONTENTS\next.html"
    Shared ReadOnly Spaces As New String("　"c, 15)

    ' Lays out drive C in a working folder of its own and shows Form1 there, as the program starts.
    Private Function Start() As Form1
        Dim work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim sjis As Text.Encoding = Text.Encoding.GetEncoding("Shift-JIS")
        ' On a system where a drive-style path is not rooted, Combine nests it under work as a
        ' folder named C:, so once the current directory is work, Form1's C:\ paths resolve here.
        Dim talker As String = Path.Combine(work, "C:/Program Files/KSD/PCTalker/PCTalker.exe")
        Directory.CreateDirectory(Path.Combine(work, "C:/TVG/CONTENTS"))
        Directory.CreateDirectory(Path.GetDirectoryName(talker))
        File.WriteAllText(Path.Combine(work, "C:/TVG/CONTENTS/トップページ.html"), "<!--トップ--><a href=""next.html"">", sjis)
        File.WriteAllText(Path.Combine(work, "C:/TVG/CONTENTS/next.html"), "<!--次-->", sjis)
        File.WriteAllText(Path.Combine(work, "C:/TVG/CHANGE.html"), "<!--切り替え-->", sjis)
        ' The script creates started in its current directory, which it inherits as work, so the
        ' first test can see that the reader was launched.
        File.WriteAllText(talker, "#!/bin/sh" & vbLf & "touch started" & vbLf)
        ' Waiting for chmod makes the script executable before Form1 starts it through Shell
        ' without the shell.
        Process.Start("chmod", "+x """ & talker & """").WaitForExit()
        Environment.CurrentDirectory = work
        Dim form As New Form1()
        form.Show()
        ' Navigate returns before any event fires, so the form is ready only once the top page's
        ' text has filled Dname.
        Pump(Function() form.Dname.Text <> "")
        Return form
    End Function

    ' Runs the message loop until done, or for the seconds given.
    Private Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub Press(ByVal form As Form1, ByVal key As Keys)
        ' OnKeyDown is protected, so it is invoked by reflection to raise the input box's KeyDown
        ' handlers as a real key press would.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.Input, {New KeyEventArgs(key)})
    End Sub

    Private Sub Fail(ByVal form As Form1)
        form.WebBrowser.Navigate("C:\TVG\CONTENTS\missing.html")
        Pump(Function() form.Input.Focused)
    End Sub

    <Fact>
    Public Sub StartLaunchesReaderAndShowsTopPage()
        Using form As Form1 = Start()
            Pump(Function() File.Exists("started"))
            Assert.True(File.Exists("started"))
            Assert.Equal(Top, form.path.Text)
            Assert.Equal("トップ--" & Spaces & "<a href=""next.html""" & Spaces, form.Dname.Text)
            Assert.Equal("音声案内モード", form.modebutton.Text)
            ' The first page leaves focus where it is, unlike later pages.
            Assert.False(form.Input.Focused)
        End Using
    End Sub

    <Fact>
    Public Sub LaterPageIsShownAndFocusesInput()
        Using form As Form1 = Start()
            form.WebBrowser.Navigate(NextPage)
            Pump(Function() form.path.Text = NextPage)
            Assert.Equal("次--" & Spaces, form.Dname.Text)
            Assert.True(form.Input.Focused)
        End Using
    End Sub

    <Fact>
    Public Sub FailedNavigationKeepsPageAndTypedAddressOpens()
        Using form As Form1 = Start()
            Fail(form)
            ' The failure leaves no link labels, while the path and text of the top page stay
            ' shown.
            Assert.Equal(0, form.WebBrowser.Controls.Count)
            Assert.Equal(Top, form.path.Text)
            Assert.StartsWith("トップ--", form.Dname.Text)
            Assert.False(form.Input.ReadOnly)
            Assert.True(form.Input.Focused)
            Assert.Equal("触図切り替えモード", form.modebutton.Text)

            form.Input.Text = NextPage
            Press(form, Keys.Enter)
            Pump(Function() form.path.Text = NextPage)
            Assert.Equal(NextPage, form.path.Text)
            Assert.Equal("音声案内モード", form.modebutton.Text)
            Assert.Equal("", form.Input.Text)
            Assert.True(form.Input.ReadOnly)

            ' A typed web address completes in IE; the stand-in opens local pages alone, so its event is raised here.
            Dim web As New AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event("http://www.example.com/")
            GetType(Form1).GetMethod("WebBrowser_NavigateComplete2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form.WebBrowser, web})
            Assert.Equal("http:\\www.example.com\", form.path.Text)
            Assert.Equal("", form.Dname.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NumPad5ReturnsToKeptPage()
        Using form As Form1 = Start()
            Fail(form)
            Press(form, Keys.NumPad5)
            Pump(Function() form.WebBrowser.Controls.Count = 1)
            ' The single label is the top page's only link, which shows that NumPad5 reopened that
            ' page.
            Assert.Equal("next.html", form.WebBrowser.Controls(0).Text)
            Assert.Equal(Top, form.path.Text)
            Assert.Equal("音声案内モード", form.modebutton.Text)
            Assert.True(form.Input.ReadOnly)
            AssertKeysDoNothing(form)
        End Using
    End Sub

    <Fact>
    Public Sub KeysDoNothingInGuideMode()
        Using form As Form1 = Start()
            AssertKeysDoNothing(form)
        End Using
    End Sub

    ' In 音声案内モード, Enter and NumPad5 open nothing and change no mode.
    Private Sub AssertKeysDoNothing(ByVal form As Form1)
        form.Input.Text = NextPage
        Press(form, Keys.Enter)
        Press(form, Keys.NumPad5)
        ' The condition is never met, so this runs a full second and lets any queued navigation
        ' fire before the checks.
        Pump(Function() False, 1)
        Assert.Equal(Top, form.path.Text)
        Assert.Equal(NextPage, form.Input.Text)
        Assert.Equal("音声案内モード", form.modebutton.Text)
    End Sub
End Class
