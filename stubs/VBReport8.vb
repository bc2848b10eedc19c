' Stand-in for the report engine AdvanceSoftware.VBReport8 (a commercial library that cannot be had here), with
' only the members that the forms call. It needs no template workbook, writes no file and prints nothing: it keeps
' each page's filled cells, GetDocument gives them back, and ViewerControl shows every page's cells with their
' addresses.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace AdvanceSoftware.VBReport8

    Public Enum ReportFrame
        None
        Style0
    End Enum

    Public Class CellReport
        Inherits Component

        Private ReadOnly mDocuments As New Dictionary(Of String, List(Of Dictionary(Of String, String)))
        Private mName As String
        Private mPages As List(Of Dictionary(Of String, String))
        Private mPage As Dictionary(Of String, String)

        Public Property TemporaryPath As String
        Public Property FileName As String
        Public ReadOnly Property Report As ReportPart
        Public ReadOnly Property Page As PagePart

        Public Sub New(container As IContainer)
            container.Add(Me)
            Report = New ReportPart(Me)
            Page = New PagePart(Me)
        End Sub

        ''' <summary>The cell at an address such as "E7" on the page being filled.</summary>
        Public Function Cell(address As String) As CellPart
            Return New CellPart(mPage, address.ToUpper())
        End Function

        ''' <summary>The pages of an ended report, each a map of address to text.</summary>
        Public Function GetDocument(name As String) As List(Of Dictionary(Of String, String))
            Return mDocuments(name)
        End Function

        Public Class ReportPart
            Private ReadOnly mOwner As CellReport

            Friend Sub New(owner As CellReport)
                mOwner = owner
            End Sub

            Public Sub Start(name As String)
                mOwner.mName = name
                mOwner.mPages = New List(Of Dictionary(Of String, String))
            End Sub

            ''' <summary>Names the output as the file FileName; the stand-in writes none.</summary>
            Public Sub File()
            End Sub

            Public Sub [End]()
                mOwner.mDocuments(mOwner.mName) = mOwner.mPages
            End Sub
        End Class

        Public Class PagePart
            Private ReadOnly mOwner As CellReport

            Friend Sub New(owner As CellReport)
                mOwner = owner
            End Sub

            Public Sub Start(sheetName As String, pageName As String)
                mOwner.mPage = New Dictionary(Of String, String)
                mOwner.mPages.Add(mOwner.mPage)
            End Sub

            Public Sub [End]()
                mOwner.mPage = Nothing
            End Sub
        End Class

        Public Class CellPart
            Private ReadOnly mPage As Dictionary(Of String, String)
            Private ReadOnly mAddress As String

            Friend Sub New(page As Dictionary(Of String, String), address As String)
                mPage = page
                mAddress = address
            End Sub

            Public Property Str As String
                Get
                    Return If(mPage.ContainsKey(mAddress), mPage(mAddress), "")
                End Get
                Set(value As String)
                    mPage(mAddress) = value
                End Set
            End Property
        End Class
    End Class

    Public Class ViewerControl
        Inherits UserControl

        Private ReadOnly mText As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
            .WordWrap = False, .Dock = DockStyle.Fill, .BackColor = Color.White}
        Private mDocument As List(Of Dictionary(Of String, String))

        Public Property ShowReportFrame As ReportFrame

        Public Sub New()
            Controls.Add(mText)
        End Sub

        Public Sub Clear()
            Document = Nothing
        End Sub

        ''' <summary>Shows each page's cells a row to a line, as "address:text"; a viewer given a document takes
        ''' input so that its pages can be scrolled.</summary>
        Public Property Document As List(Of Dictionary(Of String, String))
            Get
                Return mDocument
            End Get
            Set(value As List(Of Dictionary(Of String, String)))
                mDocument = value
                Dim sb As New System.Text.StringBuilder
                If value IsNot Nothing Then
                    For intPage As Integer = 1 To value.Count
                        sb.AppendLine("---- " & intPage & " ----")
                        Dim rows As New SortedDictionary(Of Integer, String)
                        For Each kv In value(intPage - 1)
                            Dim intRow As Integer = Integer.Parse(Regex.Match(kv.Key, "\d+$").Value)
                            rows(intRow) = If(rows.ContainsKey(intRow), rows(intRow) & "  ", "") & kv.Key & ":" & kv.Value
                        Next
                        For Each line In rows.Values
                            sb.AppendLine(line)
                        Next
                    Next
                    Me.Enabled = True
                End If
                mText.Text = sb.ToString()
            End Set
        End Property
    End Class
End Namespace
