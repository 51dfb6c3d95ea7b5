Imports System.IO
Imports System.Globalization

Namespace Util

    ''' <summary>
    ''' Builds one CSV line field by field. Text fields are quoted; every field but the last ends
    ''' with a comma.
    ''' </summary>
    Public Class CSVUtil

        Public Shared Function ToCSV(ByVal value As String) As String
            Return """" & value & ""","
        End Function

        ''' <summary>
        ''' A number is written unquoted, so an unset Integer gives 0.
        ''' </summary>
        Public Shared Function ToCSVZero(ByVal value As Integer) As String
            Return value.ToString() & ","
        End Function

        Public Shared Function ToEndCSV(ByVal value As String) As String
            Return """" & value & """"
        End Function

    End Class

    ''' <summary>
    ''' Converts between a western year-month folder name (yyyyMM) and the Japanese era text the
    ''' screen shows (e.g. 令和06年04月).
    ''' </summary>
    Public Class DateUtil

        Private Shared ReadOnly eraNames As String() = {"令和", "平成", "昭和"}
        Private Shared ReadOnly eraStarts As Date() = {New Date(2019, 5, 1), New Date(1989, 1, 8), New Date(1926, 12, 25)}

        ''' <summary>
        ''' Returns "" when the text is not a year-month that an era covers.
        ''' </summary>
        Public Shared Function ToJapaneseMonth(ByVal yearMonth As String) As String
            Dim month As Date
            If Not Date.TryParseExact(yearMonth, "yyyyMM", CultureInfo.InvariantCulture, DateTimeStyles.None, month) Then
                Return ""
            End If
            For i As Integer = 0 To eraNames.Length - 1
                ' An era that starts within a month covers that month from its first day.
                If month >= New Date(eraStarts(i).Year, eraStarts(i).Month, 1) Then
                    Return eraNames(i) & (month.Year - eraStarts(i).Year + 1).ToString("00") & "年" & month.Month.ToString("00") & "月"
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Returns "" when the text is not in the form ToJapaneseMonth gives.
        ''' </summary>
        Public Shared Function ToDominicalMonth(ByVal japaneseMonth As String) As String
            For i As Integer = 0 To eraNames.Length - 1
                If japaneseMonth.Length = 8 AndAlso japaneseMonth.StartsWith(eraNames(i)) Then
                    Dim eraYear, month As Integer
                    If Integer.TryParse(japaneseMonth.Substring(2, 2), eraYear) AndAlso Integer.TryParse(japaneseMonth.Substring(5, 2), month) Then
                        Return (eraStarts(i).Year + eraYear - 1).ToString("0000") & month.ToString("00")
                    End If
                End If
            Next
            Return ""
        End Function

    End Class

    ''' <summary>
    ''' Orders strings from greatest to least, so the newest month folder comes first.
    ''' </summary>
    Public Class DescendingComparer
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return String.CompareOrdinal(CStr(y), CStr(x))
        End Function

    End Class

End Namespace

Namespace Util.IO

    Public Class FileManipulator

        ''' <summary>
        ''' Files directly in the folder that match the pattern, in name order.
        ''' </summary>
        Public Shared Function FindFiles(ByVal path As String, ByVal pattern As String) As String()
            Dim files As String() = Directory.GetFiles(path, pattern)
            Array.Sort(files, StringComparer.Ordinal)
            Return files
        End Function

    End Class

End Namespace

Namespace Util.Info

    Public Class ApplicationInfo

        Private Shared singleton As New ApplicationInfo()

        Public Shared Function GetInstance() As ApplicationInfo
            Return singleton
        End Function

        ''' <summary>
        ''' The folder the program runs from, ending with a path separator.
        ''' </summary>
        Public Function GetApplicationDirectory() As String
            Return AppDomain.CurrentDomain.BaseDirectory
        End Function

    End Class

End Namespace

Namespace Util.Logger

    ''' <summary>
    ''' Appends each failure, with the SQL and the object involved, to error.log in the program's
    ''' folder.
    ''' </summary>
    Public Class LogUtil

        Public Shared Sub WriteLog(ByVal e As Exception, ByVal obj As Object)
            WriteLog(e, Nothing, obj)
        End Sub

        Public Shared Sub WriteLog(ByVal e As Exception, ByVal sql As String, ByVal obj As Object)
            Dim text As New System.Text.StringBuilder()
            text.AppendLine(Date.Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & e.ToString())
            If sql IsNot Nothing Then text.AppendLine("SQL: " & sql)
            If obj IsNot Nothing Then text.AppendLine("Object: " & obj.ToString())
            SyncLock GetType(LogUtil)
                File.AppendAllText(Path.Combine(Info.ApplicationInfo.GetInstance().GetApplicationDirectory(), "error.log"), text.ToString())
            End SyncLock
        End Sub

    End Class

End Namespace
