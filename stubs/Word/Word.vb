' A plain stand-in for the Word members this program calls, because Word cannot be had here.
' The program drives it late-bound through CreateObject("Word.Application"), which finds this
' class by its ProgId. It keeps the text typed into the new document (a picture as a line naming
' its file) and SaveAs writes that text, UTF-8, to the file named.
Imports System.Runtime.InteropServices

Namespace Word

    <ProgId("Word.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents(Me)
        Public Property Selection As Selection

        Public Sub Quit()
            Selection = Nothing
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        ''' <summary>A new empty document; typing goes into it from then on.</summary>
        Public Function Add() As Document
            Add = New Document()
            app.Selection = New Selection(Add)
        End Function
    End Class

    Public Class Document
        Friend ReadOnly Text As New System.Text.StringBuilder()

        Public Sub SaveAs(ByVal FileName As String)
            System.IO.File.WriteAllText(FileName, Text.ToString(), System.Text.Encoding.UTF8)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly doc As Document
        Public ReadOnly Property InlineShapes As InlineShapes

        Friend Sub New(ByVal doc As Document)
            Me.doc = doc
            InlineShapes = New InlineShapes(doc)
        End Sub

        Public Sub TypeText(ByVal Text As String)
            doc.Text.Append(Text)
        End Sub

        Public Sub TypeParagraph()
            doc.Text.AppendLine()
        End Sub
    End Class

    Public Class InlineShapes
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document)
            Me.doc = doc
        End Sub

        Public Sub AddPicture(ByVal FileName As String)
            doc.Text.AppendLine("[" & FileName & "]")
        End Sub
    End Class

End Namespace
