' Stand-in for Microsoft Word (a host program that can't be had here), driven by LANNONOR_MAIL:
' only the members it calls. CreateObject("Word.Application") finds Application by its ProgId.
' A document is its text; SendMail writes it as a mail message into the folder "outbox" beside
' the program.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word

    <ProgId("Word.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents(Me)
        Public Property ActiveDocument As Document

        Public Sub Quit()
            ActiveDocument = Nothing
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly owner As Application

        Friend Sub New(ByVal owner As Application)
            Me.owner = owner
        End Sub

        ''' <summary>A new empty document, which becomes the active one.</summary>
        Public Function Add() As Document
            owner.ActiveDocument = New Document
            Return owner.ActiveDocument
        End Function
    End Class

    Public Class Document
        ''' <summary>The whole text of the document.</summary>
        Friend Text As String = ""

        Public Function Range() As Range
            Return New Range(Me, 0, Text.Length)
        End Function

        Public ReadOnly Property Content As Range
            Get
                Return Range()
            End Get
        End Property

        ''' <summary>Writes the text as a mail message file into the outbox folder.</summary>
        Public Sub SendMail()
            Dim outbox = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "outbox")
            Directory.CreateDirectory(outbox)
            File.WriteAllText(Path.Combine(outbox, DateTime.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".eml"),
                "Date: " & DateTime.Now.ToString("R") & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf & vbCrLf & Text)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    ''' <summary>A span of a document's text, from Start to End.</summary>
    Public Class Range
        Private ReadOnly document As Document
        Friend Start As Integer
        Friend [End] As Integer

        Friend Sub New(ByVal document As Document, ByVal start As Integer, ByVal [end] As Integer)
            Me.document = document
            Me.Start = start
            Me.End = [end]
            Find = New Find(Me)
        End Sub

        Public ReadOnly Property Find As Find

        Public Property Text As String
            Get
                Return document.Text.Substring(Start, [End] - Start)
            End Get
            Set(ByVal value As String)
                document.Text = document.Text.Substring(0, Start) & value & document.Text.Substring([End])
                [End] = Start + value.Length
            End Set
        End Property

        ''' <summary>Puts the clipboard's text in place of the range; an empty clipboard fails.</summary>
        Public Sub Paste()
            Dim pasted = System.Windows.Forms.Clipboard.GetText()
            If pasted = "" Then Throw New COMException("Le Presse-papiers est vide.")
            Text = pasted
        End Sub
    End Class

    Public Class Find
        Private ReadOnly range As Range

        Friend Sub New(ByVal range As Range)
            Me.range = range
        End Sub

        Public Property Found As Boolean

        ''' <summary>
        ''' Finds the first match in the range and narrows the range to it. ^w stands for any run of
        ''' white space, ^s for a non-breaking space.
        ''' </summary>
        Public Function Execute(Optional ByVal FindText As Object = Nothing, Optional ByVal Forward As Object = Nothing) As Boolean
            Dim pattern = Regex.Escape(CStr(FindText)).Replace("\^w", "[ \t\u00A0]+").Replace("\^s", "\u00A0")
            Dim match = Regex.Match(range.Text, pattern)
            Found = match.Success
            If Found Then
                range.Start += match.Index
                range.End = range.Start + match.Length
            End If
            Return Found
        End Function
    End Class

End Namespace
