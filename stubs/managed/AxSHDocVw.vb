' Stand-in for the Internet Explorer ActiveX control (AxSHDocVw.AxWebBrowser) and the part of
' mshtml that src/ reads. No rendering: it loads the page text (file: and http: addresses on this
' machine), shows the address and the text, raises BeforeNavigate2 and DocumentComplete, and
' offers the page's input elements and named frames. Navigations and clicks are written to
' standard output.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
        Public uRL As Object
        Public Sub New(ByVal url As String)
            Me.uRL = url
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the real event, which also has a Cancel field and more arguments, this one carries
    ''' only the address, so a handler cannot cancel the navigation.
    ''' </summary>
    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public uRL As Object
        Public Sub New(ByVal url As String)
            Me.uRL = url
        End Sub
    End Class

    Public Class AxWebBrowser
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event DocumentComplete(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)
        Public Event BeforeNavigate2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)

        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl
        Public ReadOnly Property LocationURL As String = ""
        Public ReadOnly Property Document As mshtml.HTMLDocument

        Private ReadOnly view As New TextBox()

        Public Sub New()
            view.Multiline = True
            view.ReadOnly = True
            view.ScrollBars = ScrollBars.Both
            view.Dock = DockStyle.Fill
            Controls.Add(view)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' The real control loads asynchronously and honours flags, target frame, post data and
        ''' headers; here those are ignored and DocumentComplete is raised before the call returns.
        ''' </summary>
        Public Sub Navigate(ByVal url As String, Optional ByVal flags As Object = Nothing, Optional ByVal targetFrameName As Object = Nothing, Optional ByVal postData As Object = Nothing, Optional ByVal headers As Object = Nothing)
            RaiseEvent BeforeNavigate2(Me, New DWebBrowserEvents2_BeforeNavigate2Event(url))
            Console.WriteLine("navigate " & url)
            _LocationURL = url
            _Document = mshtml.HTMLDocument.Load(url)
            view.Text = url & vbCrLf & vbCrLf & _Document.Text
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent(url))
        End Sub

        Public Sub Navigate2(ByVal url As Object, Optional ByVal flags As Object = Nothing, Optional ByVal targetFrameName As Object = Nothing, Optional ByVal postData As Object = Nothing, Optional ByVal headers As Object = Nothing)
            Navigate(CStr(url))
        End Sub

    End Class

End Namespace

Namespace mshtml

    Public Class DispHTMLDocument
        Public Property Text As String = ""
        Public ReadOnly Property Window As New HTMLWindow
        Protected ReadOnly inputs As New List(Of HTMLInputElement)

        ''' <summary>
        ''' Real mshtml finds elements of any tag; this stub gives inputs only, and an empty list
        ''' for every other tag.
        ''' </summary>
        Public Function getElementsByTagName(ByVal name As String) As List(Of HTMLInputElement)
            If name.ToLower() = "input" Then Return inputs
            Return New List(Of HTMLInputElement)
        End Function
    End Class

    Public Class HTMLDocument
        Inherits DispHTMLDocument

        Private Shared ReadOnly Attribute As New Regex("(\w+)\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))")

        Private Shared Function Attributes(ByVal tag As String) As Dictionary(Of String, String)
            Dim found As New Dictionary(Of String, String)
            For Each m As Match In Attribute.Matches(tag)
                found(m.Groups(1).Value.ToLower()) = m.Groups(2).Value & m.Groups(3).Value & m.Groups(4).Value
            Next
            Return found
        End Function

        ''' <summary>The page at url (file: or http:), with its inputs and named frames.</summary>
        Public Shared Function Load(ByVal url As String) As HTMLDocument
            Dim doc As New HTMLDocument
            Dim address As Uri = Nothing
            Try
                address = New Uri(url)
                If address.IsFile Then
                    doc.Text = File.ReadAllText(address.LocalPath)
                Else
                    doc.Text = New WebClient().DownloadString(address)
                End If
            Catch ex As Exception
                doc.Text = ex.Message
                Return doc
            End Try
            For Each m As Match In Regex.Matches(doc.Text, "<input\b[^>]*>", RegexOptions.IgnoreCase)
                Dim a As Dictionary(Of String, String) = Attributes(m.Value)
                Dim input As New HTMLInputElement
                If a.ContainsKey("name") Then input.name = a("name")
                If a.ContainsKey("value") Then input.value = a("value")
                doc.inputs.Add(input)
            Next
            For Each m As Match In Regex.Matches(doc.Text, "<i?frame\b[^>]*>", RegexOptions.IgnoreCase)
                Dim a As Dictionary(Of String, String) = Attributes(m.Value)
                If a.ContainsKey("name") AndAlso a.ContainsKey("src") Then
                    Dim frame As New HTMLFrame
                    frame.Name = a("name")
                    frame.Document = Load(New Uri(address, a("src")).ToString())
                    doc.Window.Frames.Add(frame)
                End If
            Next
            Return doc
        End Function
    End Class

    Public Class HTMLWindow
        Public ReadOnly Property Frames As New List(Of HTMLFrame)
    End Class

    Public Class HTMLFrame
        Public Property Name As String
        Public Property Document As HTMLDocument
    End Class

    Public Class HTMLInputElement
        Public Property name As String = ""
        Public Property value As String = ""

        ''' <summary>
        ''' Unlike the real click, this does nothing to the page.
        ''' </summary>
        Public Sub click()
            Console.WriteLine("click " & name)
        End Sub
    End Class

End Namespace
