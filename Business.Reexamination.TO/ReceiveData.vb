''' <summary>
''' The fields of one received CSV file, split by record kind: one header line, then the detail
''' and trailer lines in file order. Indices are the column positions of the line.
''' </summary>
Public Class ReceiveData

    Private headerData As String()
    Private ReadOnly detailData As New List(Of String())
    Private ReadOnly trailerData As New List(Of String())

    Public Sub SetHeaderData(ByVal data As String())
        headerData = data
    End Sub

    Public Sub AddDetailData(ByVal data As String())
        detailData.Add(data)
    End Sub

    Public Sub AddTrailerData(ByVal data As String())
        trailerData.Add(data)
    End Sub

    Public Function GetHeaderData(ByVal index As Integer) As String
        Return headerData(index)
    End Function

    Public Function GetDetailData(ByVal row As Integer, ByVal index As Integer) As String
        Return detailData(row)(index)
    End Function

    Public Function GetTrailerData(ByVal row As Integer, ByVal index As Integer) As String
        Return trailerData(row)(index)
    End Function

    Public Function GetHeader() As String()
        Return headerData
    End Function

    Public Function GetDetailCount() As Integer
        Return detailData.Count
    End Function

    Public Function GetDetail(ByVal row As Integer) As String()
        Return detailData(row)
    End Function

    Public Function GetTrailerCount() As Integer
        Return trailerData.Count
    End Function

    Public Function GetTrailer(ByVal row As Integer) As String()
        Return trailerData(row)
    End Function

End Class
