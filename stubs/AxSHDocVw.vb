' Stand-in for the Windows Forms wrapper of the Internet Explorer ActiveX browser (AxSHDocVw), used
' by SelrolioBrowser. It renders nothing and fetches nothing: it keeps the address and a history,
' Navigate raises BeforeNavigate2 and DocumentComplete for the address, and GoBack/GoForward walk
' the history the same way. Calls from other threads run on the control's thread.
Imports System.ComponentModel

Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public uRL As Object
        Public Sub New(ByVal uRL As Object)
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
        Public uRL As Object
        Public Sub New(ByVal uRL As Object)
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NavigateErrorEvent
    End Class

    Public Class DWebBrowserEvents2_NewWindow2Event
    End Class

    Public Class DWebBrowserEvents2_NewWindow3Event
    End Class

    Public Class DWebBrowserEvents2_WindowClosingEvent
        Public cancel As Boolean
    End Class

    Public Delegate Sub DWebBrowserEvents2_BeforeNavigate2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)
    Public Delegate Sub DWebBrowserEvents2_DocumentCompleteEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)
    Public Delegate Sub DWebBrowserEvents2_WindowClosingEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_WindowClosingEvent)

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _history As New List(Of String)
        Private _index As Integer = -1

        Public Event BeforeNavigate2 As DWebBrowserEvents2_BeforeNavigate2EventHandler
        Public Event DocumentComplete As DWebBrowserEvents2_DocumentCompleteEventHandler
        ' No page script runs here, so nothing raises WindowClosing.
        Public Event WindowClosing As DWebBrowserEvents2_WindowClosingEventHandler

        Public Property OcxState As AxHost.State
        Public Property Silent As Boolean

        Public Sub Navigate(ByVal URL As String)
            OnOwnThread(Sub()
                            ' A new address drops the forward history, as a browser does.
                            If _index + 1 < _history.Count Then _history.RemoveRange(_index + 1, _history.Count - _index - 1)
                            _history.Add(URL)
                            _index = _history.Count - 1
                            ShowPage(URL)
                        End Sub)
        End Sub

        Public Sub GoBack()
            OnOwnThread(Sub()
                            If _index > 0 Then
                                _index -= 1
                                ShowPage(_history(_index))
                            End If
                        End Sub)
        End Sub

        Public Sub GoForward()
            OnOwnThread(Sub()
                            If _index + 1 < _history.Count Then
                                _index += 1
                                ShowPage(_history(_index))
                            End If
                        End Sub)
        End Sub

        Private Sub ShowPage(ByVal URL As String)
            RaiseEvent BeforeNavigate2(Me, New DWebBrowserEvents2_BeforeNavigate2Event(URL))
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent(URL))
        End Sub

        Private Sub OnOwnThread(ByVal action As Action)
            If InvokeRequired Then
                BeginInvoke(action)
            Else
                action()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
