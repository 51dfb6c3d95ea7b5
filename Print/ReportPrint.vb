Imports System.Drawing.Printing
Imports Business.Reexamination.TO

''' <summary>
''' Shows the print preview of one received file: the title, the header fields, the detail lines
''' and the trailer fields. Where a column definition enum is given, fields are named and placed by
''' it; otherwise every column from the fifth on is shown in file order.
''' </summary>
Public MustInherit Class ReportPrint

    ''' <summary>The first four columns say only what kind of record a line is.</summary>
    Private Const FirstDataColumn As Integer = 4
    Private Const LinesPerPage As Integer = 60

    Private ReadOnly title As String
    Private ReadOnly headerColumns As Type
    Private ReadOnly detailColumns As Type
    Private ReadOnly trailerColumns As Type()
    Private pageLines As List(Of String)
    Private printedLines As Integer

    Protected Sub New(ByVal title As String, Optional ByVal headerColumns As Type = Nothing, Optional ByVal detailColumns As Type = Nothing, Optional ByVal trailerColumns As Type() = Nothing)
        Me.title = title
        Me.headerColumns = headerColumns
        Me.detailColumns = detailColumns
        Me.trailerColumns = If(trailerColumns, New Type() {})
    End Sub

    ''' <summary>
    ''' A file that could not be read (Nothing) has nothing to show.
    ''' </summary>
    Public Sub Print(ByVal data As ReceiveData)
        If data Is Nothing Then Return
        ShowPreview(CreateLines(data, New List(Of String)))
    End Sub

    ''' <summary>
    ''' The lines of the report, after the given leading lines.
    ''' </summary>
    Public Function CreateLines(ByVal data As ReceiveData, ByVal lines As List(Of String)) As List(Of String)
        lines.Insert(0, title)
        If data.GetHeader() IsNot Nothing Then lines.AddRange(FieldLines(data.GetHeader(), headerColumns))
        lines.Add("")
        If detailColumns IsNot Nothing Then lines.Add(String.Join("  ", [Enum].GetNames(detailColumns)))
        For row As Integer = 0 To data.GetDetailCount() - 1
            lines.Add(String.Join("  ", Values(data.GetDetail(row), detailColumns)))
        Next
        For row As Integer = 0 To data.GetTrailerCount() - 1
            lines.Add("")
            Dim columns As Type = If(trailerColumns.Length = 0, Nothing, trailerColumns(Math.Min(row, trailerColumns.Length - 1)))
            lines.AddRange(FieldLines(data.GetTrailer(row), columns))
        Next
        Return lines
    End Function

    ''' <summary>
    ''' One "name：value" line per column of the enum, or one line of all values without it.
    ''' </summary>
    Private Shared Function FieldLines(ByVal fields As String(), ByVal columns As Type) As List(Of String)
        Dim lines As New List(Of String)
        If columns Is Nothing Then
            lines.Add(String.Join("  ", Values(fields, Nothing)))
            Return lines
        End If
        Dim fieldValues As List(Of String) = Values(fields, columns)
        Dim names As String() = [Enum].GetNames(columns)
        For i As Integer = 0 To names.Length - 1
            lines.Add(names(i) & "：" & fieldValues(i))
        Next
        Return lines
    End Function

    ''' <summary>
    ''' A column the line is too short for is shown empty.
    ''' </summary>
    Private Shared Function Values(ByVal fields As String(), ByVal columns As Type) As List(Of String)
        Dim indices As New List(Of Integer)
        If columns Is Nothing Then
            For i As Integer = FirstDataColumn To fields.Length - 1
                indices.Add(i)
            Next
        Else
            For Each name As String In [Enum].GetNames(columns)
                indices.Add(CInt([Enum].Parse(columns, name)))
            Next
        End If
        Dim ret As New List(Of String)
        For Each index As Integer In indices
            ret.Add(If(index < fields.Length, fields(index), ""))
        Next
        Return ret
    End Function

    ''' <summary>
    ''' The preview is shown on the thread of the open screen, which waits for the caller.
    ''' </summary>
    Protected Sub ShowPreview(ByVal lines As List(Of String))
        pageLines = lines
        Dim owner As Form = If(Application.OpenForms.Count > 0, Application.OpenForms(0), Nothing)
        If owner IsNot Nothing AndAlso owner.InvokeRequired Then
            owner.Invoke(New MethodInvoker(AddressOf ShowDialog))
        Else
            ShowDialog()
        End If
    End Sub

    Private Sub ShowDialog()
        Using document As New PrintDocument(), dialog As New PrintPreviewDialog()
            document.DocumentName = title
            AddHandler document.BeginPrint, Sub(sender, e) printedLines = 0
            AddHandler document.PrintPage, AddressOf PrintPage
            dialog.Document = document
            dialog.WindowState = FormWindowState.Maximized
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Using font As New Font("IPAGothic", 9)
            Dim y As Single = e.MarginBounds.Top
            Dim last As Integer = Math.Min(printedLines + LinesPerPage, pageLines.Count)
            For i As Integer = printedLines To last - 1
                e.Graphics.DrawString(pageLines(i), font, Brushes.Black, e.MarginBounds.Left, y)
                y += font.GetHeight(e.Graphics)
            Next
            printedLines = last
            e.HasMorePages = printedLines < pageLines.Count
        End Using
    End Sub

End Class
