Imports System.IO

Namespace UI

    ''' <summary>
    ''' The menu a screen returns to. A screen tells it through NotifyMenu that it has finished.
    ''' </summary>
    Public Interface IUIObserver
        Sub NotifyMenu()
    End Interface

    ''' <summary>
    ''' Implemented by a screen that must be asked before the menu frame closes it.
    ''' </summary>
    Public Interface IMenuClosingHandler
        Sub DoHandle(ByVal e As FormClosingEventArgs)
    End Interface

    Public Class UIObservable

        Private ReadOnly observers As New List(Of IUIObserver)

        Public Sub AddObserver(ByVal observer As IUIObserver)
            observers.Add(observer)
        End Sub

        Public Sub NotifyMenu()
            For Each observer As IUIObserver In observers.ToArray()
                observer.NotifyMenu()
            Next
        End Sub

    End Class

    ''' <summary>
    ''' What every screen shows in its title.
    ''' </summary>
    Public Class CommonInfo
        Public Property IsReference As Boolean
        Public Property GamenName As String
    End Class

    Public Class FormName
        Public Const FormName_PRN As String = "審査結果印刷"
    End Class

End Namespace

Namespace UI.Hlp

    Public Class SetFormTitle

        ''' <summary>
        ''' The screen name, marked when the screen only shows data.
        ''' </summary>
        Public Shared Function SetTitle(ByVal info As CommonInfo) As String
            If info.IsReference Then Return info.GamenName & "（参照）"
            Return info.GamenName
        End Function

    End Class

    ''' <summary>
    ''' The help menu of a screen: its items open the screen's manual, manual\&lt;screen class
    ''' name&gt;.pdf in the program's folder.
    ''' </summary>
    Public Class SetFormHelp

        Public Shared Sub SetFormHelp(ByVal form As Form, ByVal helpMenu As ToolStripMenuItem)
            Dim name As String = form.GetType().Name
            For Each item As ToolStripItem In helpMenu.DropDownItems
                item.Tag = name
                AddHandler item.Click, Sub(sender, e) DoManual(CStr(CType(sender, ToolStripItem).Tag))
            Next
        End Sub

        ''' <summary>
        ''' The manual item is offered only when the manual is there.
        ''' </summary>
        Public Shared Sub SetSubItem(ByVal manualItem As ToolStripMenuItem)
            manualItem.Enabled = File.Exists(GetManualPath(CStr(manualItem.Tag)))
        End Sub

        Public Shared Sub DoManual(ByVal name As String)
            Dim manual As String = GetManualPath(name)
            If Not File.Exists(manual) Then
                Util.MessageBoxViewer.ShowDialog("WKM001", New String() {Path.GetFileName(manual)})
                Return
            End If
            ' Mono cannot open a document through the shell on Unix: the desktop's opener does.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                System.Diagnostics.Process.Start("xdg-open", """" & manual & """")
            Else
                System.Diagnostics.Process.Start(manual)
            End If
        End Sub

        Private Shared Function GetManualPath(ByVal name As String) As String
            Return Path.Combine(Util.Info.ApplicationInfo.GetInstance().GetApplicationDirectory(), "manual", name & ".pdf")
        End Function

    End Class

End Namespace

Namespace CustomControl

    ''' <summary>
    ''' The screens' text box, holding the input settings the designer gives it.
    ''' </summary>
    Public Class CustomTextBox
        Inherits TextBox

        Public Enum DataType
            none
        End Enum

        Public Property AllowSpace As DataType = DataType.none
        Public Property Canhyphen As Boolean
        Public Property DisabledBackColor As Color = SystemColors.Control
        Public Property Format As String

    End Class

End Namespace
