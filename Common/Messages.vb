Imports System.IO

Namespace Util.Resource

    ''' <summary>
    ''' One user message: its id and its text with the arguments filled in.
    ''' </summary>
    Public Class UIMessage

        Private ReadOnly id As String
        Private ReadOnly message As String

        Public Sub New(ByVal id As String, ByVal message As String)
            Me.id = id
            Me.message = message
        End Sub

        Public Function GetId() As String
            Return id
        End Function

        Public Function GetMessage() As String
            Return message
        End Function

    End Class

    ''' <summary>
    ''' Reads Messages.txt from the program's folder: one message a line, the id, a tab, then the
    ''' text with {0}-style places for arguments and \n for a line break.
    ''' </summary>
    Public Class UIMessageResource

        Private Shared singleton As UIMessageResource
        Private ReadOnly messages As New Dictionary(Of String, String)

        Public Shared Function GetInstance() As UIMessageResource
            If singleton Is Nothing Then singleton = New UIMessageResource()
            Return singleton
        End Function

        Private Sub New()
            Dim fileName As String = Path.Combine(Info.ApplicationInfo.GetInstance().GetApplicationDirectory(), "Messages.txt")
            For Each line As String In File.ReadAllLines(fileName, System.Text.Encoding.UTF8)
                Dim tab As Integer = line.IndexOf(ControlChars.Tab)
                If tab > 0 Then messages(line.Substring(0, tab)) = line.Substring(tab + 1).Replace("\n", Environment.NewLine)
            Next
        End Sub

        Public Function GetUIMessage(ByVal id As String) As UIMessage
            Return GetUIMessage(id, New String() {})
        End Function

        ''' <summary>
        ''' An id missing from the file is an error in the program, so it throws.
        ''' </summary>
        Public Function GetUIMessage(ByVal id As String, ByVal args As String()) As UIMessage
            If Not messages.ContainsKey(id) Then Throw New KeyNotFoundException("No message " & id)
            Return New UIMessage(id, String.Format(messages(id), CType(If(args, New String() {}), Object())))
        End Function

    End Class

End Namespace

Namespace Util

    ''' <summary>
    ''' Shows a message by id. The first letter of the id is its kind: Q asks Yes/No, W warns, E is an
    ''' error, I informs.
    ''' </summary>
    Public Class MessageBoxViewer

        Public Shared Function ShowDialog(ByVal id As String) As DialogResult
            Return ShowDialog(id, New String() {})
        End Function

        Public Shared Function ShowDialog(ByVal id As String, ByVal args As String()) As DialogResult
            Dim text As String = Resource.UIMessageResource.GetInstance().GetUIMessage(id, args).GetMessage()
            Select Case id.Substring(0, 1)
                Case "Q"
                    Return Show(text, id, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case "W"
                    Return Show(text, id, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "E"
                    Return Show(text, id, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    Return Show(text, id, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        End Function

        Public Shared Sub ShowErrorDialog(ByVal ex As Exception)
            Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Shared Sub ShowWarningDialog(ByVal bex As Business.BusinessException)
            Show(bex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

        ''' <summary>
        ''' A message asked for on another thread than the open screen's is shown on the screen's
        ''' thread, where alone it takes input; the caller waits for the answer.
        ''' </summary>
        Private Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Dim owner As Form = If(Application.OpenForms.Count > 0, Application.OpenForms(0), Nothing)
            If owner IsNot Nothing AndAlso owner.InvokeRequired Then
                Return CType(owner.Invoke(New Func(Of DialogResult)(Function() MessageBox.Show(text, caption, buttons, icon))), DialogResult)
            End If
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

    End Class

End Namespace
