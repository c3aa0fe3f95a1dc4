' Stand-in for the web browser ActiveX host (AxSHDocVw, SHDocVw): Navigate loads a local file (or about:blank) into a document and raises NavigateComplete2; ExecWB save writes the document back to that file; shows nothing.

Namespace SHDocVw

    Public Enum OLECMDID
        OLECMDID_SAVE
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_DONTPROMPTUSER
    End Enum

End Namespace

Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_NavigateComplete2Event
        Inherits EventArgs
        Public pDisp As Object
        Public uRL As Object

        Public Sub New(ByVal pDisp As Object, ByVal uRL As Object)
            Me.pDisp = pDisp
            Me.uRL = uRL
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_NavigateComplete2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateComplete2Event)

    Public Class AxWebBrowser
        Inherits RENVENIXStubs.ActiveXHost

        Private doc As mshtml.HTMLDocument
        Private loc As String = ""

        Public Event NavigateComplete2 As DWebBrowserEvents2_NavigateComplete2EventHandler

        ''' <summary>The loaded document (an mshtml.HTMLDocument), Nothing before the first Navigate.</summary>
        Public ReadOnly Property Document As Object
            Get
                Return doc
            End Get
        End Property

        ''' <summary>
        ''' Loads a new document: the text of the local file at URL (empty for about:blank or a
        ''' file that does not exist), then raises NavigateComplete2.
        ''' </summary>
        Public Sub Navigate(ByVal URL As String, Optional ByRef Flags As Object = Nothing, Optional ByRef TargetFrameName As Object = Nothing, Optional ByRef PostData As Object = Nothing, Optional ByRef Headers As Object = Nothing)
            loc = URL
            doc = New mshtml.HTMLDocument
            If Not String.IsNullOrEmpty(URL) AndAlso System.IO.File.Exists(URL) Then
                doc.documentElement.innerHTML = System.IO.File.ReadAllText(URL)
            End If
            RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event(Me, URL))
        End Sub

        ''' <summary>OLECMDID_SAVE writes the document's markup to the file it was loaded from; other commands do nothing.</summary>
        Public Sub ExecWB(ByVal cmdID As SHDocVw.OLECMDID, ByVal cmdexecopt As SHDocVw.OLECMDEXECOPT, Optional ByRef pvaIn As Object = Nothing, Optional ByRef pvaOut As Object = Nothing)
            If cmdID = SHDocVw.OLECMDID.OLECMDID_SAVE AndAlso doc IsNot Nothing _
               AndAlso Not String.IsNullOrEmpty(loc) AndAlso Not loc.StartsWith("about:", StringComparison.OrdinalIgnoreCase) Then
                System.IO.File.WriteAllText(loc, doc.documentElement.innerHTML)
            End If
        End Sub
    End Class

End Namespace
