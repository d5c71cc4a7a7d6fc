' Stand-in for AxSHDocVw, the interop wrapper of Internet Explorer's WebBrowser ActiveX control
' (no COM or ActiveX here). It renders nothing: it reads a local page, raises IE's events for it
' from the message loop, and shows each link of the page as a LinkLabel that navigates to it.
Namespace Global.AxSHDocVw

    Public Class AxWebBrowser
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As AxHost.State

        Public Event NavigateComplete2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateComplete2Event)
        Public Event NavigateError(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateErrorEvent)
        Public Event DocumentComplete(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)

        ' Returns at once, as IE does; the events come afterwards from the message loop.
        Public Sub Navigate(ByVal URL As String)
            Dim file As String = URL.Replace("file:///", "").Replace("/", "\")
            BeginInvoke(New MethodInvoker(Sub() Open(file)))
        End Sub

        Private Sub Open(ByVal file As String)
            Dim page As String
            Try
                page = System.IO.File.ReadAllText(file, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Catch
                RaiseEvent NavigateError(Me, New DWebBrowserEvents2_NavigateErrorEvent())
                Return
            End Try
            Controls.Clear()
            Dim folder As String = file.Substring(0, file.LastIndexOf("\") + 1)
            For Each href As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(page, "href=""([^""]*)""")
                Dim target As String = href.Groups(1).Value
                If Not target.Contains(":") Then target = folder & target
                Dim link As New LinkLabel() With {.Text = href.Groups(1).Value, .Dock = DockStyle.Top}
                AddHandler link.LinkClicked, Sub() Navigate(target)
                Controls.Add(link)
                link.BringToFront()
            Next
            RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event("file:///" & file.Replace("\", "/")))
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent())
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NavigateComplete2Event
        Public uRL As Object

        Public Sub New(ByVal uRL As Object)
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NavigateErrorEvent
    End Class

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
    End Class

End Namespace
