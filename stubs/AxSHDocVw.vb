' Plain stand-in for Internet Explorer's browser control (AxSHDocVw) and its document types
' (mshtml), a renderer not to be had here. It shows the address it was sent to, keeps a history
' that Back and Forward walk, and raises DocumentComplete after each navigation.
Namespace Global.AxSHDocVw
    Public Class DWebBrowserEvents2_DocumentCompleteEvent
        Public URL As Object

        Public Sub New(ByVal URL As Object)
            Me.URL = URL
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_DocumentCompleteEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)

    Public Class AxWebBrowser
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Public OcxState As System.Windows.Forms.AxHost.State
        Private Doc As New mshtml.HTMLDocument(Me)
        Friend History As New List(Of String)
        Friend Position As Integer = -1

        Public Event DocumentComplete As DWebBrowserEvents2_DocumentCompleteEventHandler

        Public ReadOnly Property Document() As Object
            Get
                Return Doc
            End Get
        End Property

        Public ReadOnly Property LocationURL() As String
            Get
                If Position < 0 Then Return ""
                Return History(Position)
            End Get
        End Property

        Public Sub Navigate(ByVal URL As String)
            If Position < History.Count - 1 Then History.RemoveRange(Position + 1, History.Count - Position - 1)
            History.Add(URL)
            Position = History.Count - 1
            ShowPage(URL)
        End Sub

        Friend Sub ShowPage(ByVal URL As String)
            ' Nothing is loaded or drawn here: the label only shows the address as its text, and
            ' DocumentComplete is raised at once inside Navigate or go, where Internet Explorer's
            ' control raises it later, once the page has loaded.
            Text = URL
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent(URL))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Global.mshtml
    Public Interface IHTMLDocument2
        ReadOnly Property parentWindow() As HTMLWindow2
    End Interface

    Public Class HTMLDocument
        Implements IHTMLDocument2

        Private Window As HTMLWindow2

        Friend Sub New(ByVal Browser As AxSHDocVw.AxWebBrowser)
            Window = New HTMLWindow2(New HTMLHistory(Browser))
        End Sub

        Public ReadOnly Property parentWindow() As HTMLWindow2 Implements IHTMLDocument2.parentWindow
            Get
                Return Window
            End Get
        End Property
    End Class

    Public Class HTMLWindow2
        Public ReadOnly history As HTMLHistory

        Friend Sub New(ByVal History As HTMLHistory)
            Me.history = History
        End Sub
    End Class

    ''' <summary>The browser's history: its length and a move by a number of steps.</summary>
    Public Class HTMLHistory
        Private Browser As AxSHDocVw.AxWebBrowser

        Friend Sub New(ByVal Browser As AxSHDocVw.AxWebBrowser)
            Me.Browser = Browser
        End Sub

        Public ReadOnly Property length() As Integer
            Get
                Return Browser.History.Count
            End Get
        End Property

        Public Sub go(ByRef Steps As Object)
            Dim Target As Integer = Browser.Position + CInt(Steps)
            If Target < 0 OrElse Target >= Browser.History.Count Then Exit Sub
            Browser.Position = Target
            Browser.ShowPage(Browser.History(Target))
        End Sub
    End Class
End Namespace
