Public Class PrintPreviewForm


    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' フォームを表示
    ''' </summary>
    Public Overloads Sub Show()
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' Alt+F4 で閉じられないようにする
    ''' </summary>
    ''' <param name="m"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        'Alt+F4
        Const WM_SYSKEYDOWN As Integer = &H104
        Const VK_F4 As Integer = &H73


        If m.Msg = WM_SYSKEYDOWN Then
            'Alt+F4 を押したとき
            If (m.WParam.ToInt32() = VK_F4) Then
                'メッセージを捨てる
                m.Result = System.IntPtr.Zero
                ' Returning before MyBase.WndProc stops default handling from turning Alt+F4 into
                ' a close.
                Return
            End If
        End If

        MyBase.WndProc(m)
    End Sub

End Class

Public Class ReceiveDataTreeNode
    Inherits TreeNode

    Private FilePath As String
    Public Sub New(ByVal path As String)
        FilePath = path
        ' Path must contain a path separator, or Substring(-1) throws; the text keeps it, so
        ' "/in/a.dat" shows "/a.dat".
        Me.Text = path.Substring(path.LastIndexOf(System.IO.Path.DirectorySeparatorChar))
    End Sub

    Public Function GetFilePath() As String
        Return FilePath
    End Function
End Class
