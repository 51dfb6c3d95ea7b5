' The tests drive the screen through reflection on its non-public controls and its toolbar click
' handler. They run against a copy of the sample receive data that SetUp rebuilds before each
' test. A timer answers the dialogs while the action blocks in a modal loop, and each press
' returns the ids of the messages shown, for comparison with the expected sequence. Effects in the
' database are checked through ReexaminationManager and TestSetup.Scalar.
Imports System.Reflection
Imports Business.Reexamination
Imports Business.Reexamination.TO
Imports UI.ExaminationOutcomePrint

''' <summary>
''' The examination outcome print screen as a user drives it: its tree of received files, the
''' toolbar's delete, print, manual and close buttons, and the messages they answer with. Each
''' test opens the screen on a fresh copy of the sample receive data.
''' </summary>
<TestFixture>
Public Class ScreenTests

    Private Class Observer
        Implements UI.IUIObserver
        ''' <summary>
        ''' This is set when the screen hands back to the menu; ClosingHandsBackToTheMenu reads it.
        ''' </summary>
        Public Notified As Boolean
        Public Sub NotifyMenu() Implements UI.IUIObserver.NotifyMenu
            Notified = True
        End Sub
    End Class

    Private screen As ExaminationOutcomePrintControl
    Private menu As Observer
    Private monthFolder As String

    <SetUp>
    Public Sub OpenScreen()
        Dim source As String = AppDomain.CurrentDomain.BaseDirectory
        ' The loop climbs from the test binaries' folder one parent at a time until it finds a
        ' folder that contains stubs.
        Do Until Directory.Exists(Path.Combine(source, "stubs"))
            source = Path.GetDirectoryName(source.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        source = Path.Combine(source, "stubs", "receive-data", TestSetup.OfficeNo)
        ' The screen looks in kaigo_D/Datarcv beside the folder of the program's folder.
        Dim target As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "kaigo_D", "Datarcv", TestSetup.OfficeNo))
        ' Removing the earlier copy first keeps files deleted or added by a previous test from
        ' leaking into this one.
        If Directory.Exists(target) Then Directory.Delete(target, True)
        For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            ' Cutting off the source prefix keeps the leading separator and the subfolders, so
            ' month/code/file lands at the same relative place under target.
            Dim copy As String = target & file.Substring(source.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            IO.File.Copy(file, copy)
        Next
        monthFolder = Path.Combine(target, "202404")
        screen = New ExaminationOutcomePrintControl()
        menu = New Observer()
        screen.Show(menu)
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseScreen()
        screen.Dispose()
    End Sub

    Private Function Member(ByVal name As String) As Object
        ' GetProperty returns Nothing for an unknown name, so a renamed control makes GetValue
        ' fail with NullReferenceException.
        Return screen.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(screen)
    End Function

    Private ReadOnly Property Tree As TreeView
        Get
            Return CType(Member("trv_ReceiveData"), TreeView)
        End Get
    End Property

    Private Function CodeNode(ByVal code As String) As TreeNode
        ' Only the first month under the root is searched. A code node's text is its code, a
        ' full-width colon and the report name, for example "731：単位数通知書". A result of Nothing
        ' means the folder is gone.
        For Each node As TreeNode In Tree.Nodes(0).Nodes(0).Nodes
            If node.Text.StartsWith(code & "：") Then Return node
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs an action, answering every dialog it opens on the screen's thread (messages and print
    ''' previews) with the given answer, as a user's click would, and returns what was shown: a
    ''' message's id, or "preview". A dialog on another thread takes no clicks: it is reported as
    ''' "id on another thread" and closed on its own thread, so that the test fails and ends.
    ''' </summary>
    Private Shared Function Answering(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.Yes) As List(Of String)
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks on this thread, and it keeps ticking while the action sits
        ' inside a modal dialog's message loop. That is how it can answer the dialog the action is
        ' blocked on.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each form As Form In Application.OpenForms
                    If form.Modal AndAlso Not TypeOf form Is ExaminationOutcomePrintControl AndAlso Not TypeOf form Is PrintPreviewForm Then
                        If form.InvokeRequired Then
                            shown.Add(form.Text & " on another thread")
                            form.BeginInvoke(New MethodInvoker(AddressOf form.Close))
                            Exit For
                        End If
                        shown.Add(If(TypeOf form Is PrintPreviewDialog, "preview", form.Text))
                        ' Setting DialogResult on a modal form closes it; previews always get
                        ' Cancel, whatever the answer is.
                        form.DialogResult = If(TypeOf form Is PrintPreviewDialog, DialogResult.Cancel, answer)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            ' The timer is stopped even when the action throws, so it does not go on answering the
            ' dialogs of later tests.
            timer.Stop()
        End Try
        Return shown
    End Function

    ''' <summary>
    ''' Presses a toolbar button by its position, separators included.
    ''' </summary>
    Private Function Press(ByVal button As Integer, Optional ByVal answer As DialogResult = DialogResult.Yes) As List(Of String)
        Dim toolbar As ToolBar = CType(Member("tlb_Menu"), ToolBar)
        Dim click As MethodInfo = screen.GetType().GetMethod("tlb_Menu_ButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The handler is called directly with event args for the button at that index. As used
        ' below, 0 closes, 2 deletes, 4 prints and 6 opens the manual.
        Return Answering(Sub() click.Invoke(screen, New Object() {toolbar, New ToolBarButtonClickEventArgs(toolbar.Buttons(button))}), answer)
    End Function

    Private Function PressOn(ByVal node As TreeNode, ByVal button As Integer, Optional ByVal answer As DialogResult = DialogResult.Yes) As List(Of String)
        ' Setting SelectedNode is what enables or disables delete and print, as
        ' SelectionDecidesWhatCanBeDeletedAndPrinted shows.
        Tree.SelectedNode = node
        Return Press(button, answer)
    End Function

    <Test>
    Public Sub OpensWithTheReceivedMonthsCodesAndFiles()
        Dim root As TreeNode = Tree.Nodes(0)
        Assert.AreEqual("受信データ", root.Text)
        Assert.AreEqual("令和06年04月", root.Nodes(0).Text)
        ' There are 19 code folders: the two that register (731 and 832) plus the 17 listed in
        ' EveryOtherReportIsPreviewedWithoutRegistering.
        Assert.AreEqual(19, root.Nodes(0).Nodes.Count)
        Assert.AreEqual("731：単位数通知書", CodeNode("731").Text)
        ' The 721 folder holds 721_202404.csv and 721_broken.csv, which the delete and
        ' malformed-file tests use.
        Assert.AreEqual(2, CodeNode("721").Nodes.Count)
    End Sub

    <Test>
    Public Sub AnOfficeWithoutReceivedDataIsReported()
        ' This deletes the whole office folder, the parent of the month folder, before a second
        ' screen opens.
        Directory.Delete(Path.GetDirectoryName(monthFolder), True)
        Dim other As New ExaminationOutcomePrintControl()
        Assert.AreEqual(New String() {"WKW030"}, Answering(Sub() other.Show(menu)).ToArray())
        other.Dispose()
    End Sub

    <Test>
    Public Sub SelectionDecidesWhatCanBeDeletedAndPrinted()
        Dim delete As ToolBarButton = CType(Member("tlb_btn_Delete"), ToolBarButton)
        Dim print As ToolBarButton = CType(Member("tlb_btn_Print"), ToolBarButton)
        Tree.SelectedNode = CodeNode("751").Nodes(0)
        Assert.IsTrue(delete.Enabled And print.Enabled)
        Assert.AreEqual("令和06年04月", CType(Member("idt_TargetYM"), Control).Text)
        Tree.SelectedNode = CodeNode("751")
        Assert.IsTrue(delete.Enabled And Not print.Enabled)
        Tree.SelectedNode = Tree.Nodes(0)
        Assert.IsFalse(delete.Enabled Or print.Enabled)
    End Sub

    <Test>
    Public Sub PrintingA731FileRegistersItsUnitageNoticeOnceAgainOnReprint()
        ' The first print shows the preview and then IKI016. The counts below are taken after both
        ' prints.
        Assert.AreEqual(New String() {"preview", "IKI016"}, PressOn(CodeNode("731").Nodes(0), 4).ToArray())
        PressOn(CodeNode("731").Nodes(0), 4)
        Dim manager As ReexaminationManager = ReexaminationManager.GetInstance()
        Assert.AreEqual(1, manager.GetUnitageNotificationHeaders("202403").Count)
        Assert.AreEqual(1, manager.GetExaminationYMs().Count)
        Assert.AreEqual(2, CInt(TestSetup.Scalar("SELECT COUNT(*) FROM T4ZGN02")))
        ' Only assessments C to G are listed back, with the unit counts taken from their text.
        Dim details As IList = manager.GetUnitageNotifications("202404", "731_202404.csv")
        Assert.AreEqual(1, details.Count)
        Dim first As UnitageNotificationDetail = CType(details(0), UnitageNotificationDetail)
        Assert.AreEqual("00131011", first.GetInsuranceNo())
        Assert.AreEqual("123", first.GetFixationUnitage())
        Assert.AreEqual("93", first.GetClaimUnitage())
    End Sub

    <Test>
    Public Sub PrintingA832FileRegistersItsCarePlanTargetsOnceAgainOnReprint()
        Assert.AreEqual(New String() {"preview", "IKI016"}, PressOn(CodeNode("832").Nodes(0), 4).ToArray())
        PressOn(CodeNode("832").Nodes(0), 4)
        ' After two prints there is one T4ZCPL01 row for 202404 and there are two T4ZCPL02 rows
        ' for 00131011.
        Assert.AreEqual(1, CInt(TestSetup.Scalar("SELECT COUNT(*) FROM T4ZCPL01 WHERE DB_TSYFLD_YMM = '202404'")))
        Assert.AreEqual(2, CInt(TestSetup.Scalar("SELECT COUNT(*) FROM T4ZCPL02 WHERE DB_HKS_BAN = '00131011'")))
    End Sub

    <Test>
    Public Sub EveryOtherReportIsPreviewedWithoutRegistering()
        For Each code As String In New String() {"721", "741", "751", "752", "761", "762", "833", "723", "732", "743", "755", "764", "765", "841", "842", "843", "844"}
            ' The code is passed as the message, so a failure names the folder whose file
            ' misbehaved.
            Assert.AreEqual(New String() {"preview"}, PressOn(CodeNode(code).Nodes(0), 4).ToArray(), code)
        Next
    End Sub

    <Test>
    Public Sub AMalformedFileIsReportedAndNotPreviewed()
        Dim broken As TreeNode = CodeNode("721").Nodes(1)
        Assert.AreEqual("721_broken.csv", broken.Text)
        ' No "preview" follows EKW043, so a file that cannot be read is never laid out.
        Assert.AreEqual(New String() {"EKW043"}, PressOn(broken, 4).ToArray())
    End Sub

    <Test>
    Public Sub AReportLaysOutTheFileByItsDefinition()
        Dim data As New ReceiveData()
        data.SetHeaderData("2,1,J731,H1,1310100001,ケアサービス中央,202403".Split(","c))
        data.AddDetailData("2,2,J731,D1,131011,0000000001,ヤマダ タロウ".Split(","c))
        ' Header field 4 is "1310100001", and the header enum shows it as "OfficeNo：1310100001".
        ' The detail assertion passes only if the detail enum's first members map columns 0 to 6
        ' in order. Enum columns beyond the seven fields print empty, hence StartsWith.
        Dim lines As List(Of String) = New Print.UnitageNotificationReportPrint().CreateLines(data, New List(Of String))
        Assert.AreEqual("単位数通知書", lines(0))
        Assert.Contains("OfficeNo：1310100001", lines)
        Assert.That(lines(lines.Count - 1), Does.StartWith("2  2  J731  D1  131011  0000000001  ヤマダ タロウ"))
    End Sub

    <Test>
    Public Sub DeletingAFileOrFolderAsksFirst()
        Dim file As TreeNode = CodeNode("721").Nodes(0)
        ' QKC026 is the question asked for a file; answering No leaves the file in place.
        Assert.AreEqual(New String() {"QKC026"}, PressOn(file, 2, DialogResult.No).ToArray())
        Assert.IsTrue(IO.File.Exists(Path.Combine(monthFolder, "721", "721_202404.csv")))
        PressOn(file, 2)
        Assert.IsFalse(IO.File.Exists(Path.Combine(monthFolder, "721", "721_202404.csv")))
        Assert.AreEqual(1, CodeNode("721").Nodes.Count)

        ' A code folder asks QKC025 instead, and answering Yes removes both the folder and its
        ' node.
        Assert.AreEqual(New String() {"QKC025"}, PressOn(CodeNode("741"), 2).ToArray())
        Assert.IsFalse(Directory.Exists(Path.Combine(monthFolder, "741")))
        Assert.IsNull(CodeNode("741"))
    End Sub

    <Test>
    Public Sub AFolderGoneSinceTheTreeWasBuiltIsReportedAndTheTreeRebuilt()
        Directory.Delete(Path.Combine(monthFolder, "752"), True)
        ' The folder went missing after the tree was built, so WKW054 is shown and the rebuilt
        ' tree has no 752 node.
        Assert.AreEqual(New String() {"WKW054"}, PressOn(CodeNode("752"), 2).ToArray())
        Assert.IsNull(CodeNode("752"))
    End Sub

    <Test>
    Public Sub TheManualIsReportedMissingOrHandedToTheDesktopsOpener()
        ' No manual file exists yet, so the first press shows WKM001.
        Assert.AreEqual(New String() {"WKM001"}, Press(6).ToArray())

        ' An opener in front of the PATH writes down what it is asked to open.
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        Dim manual As String = Path.Combine(bin, "manual", "ExaminationOutcomePrintControl.pdf")
        Dim opener As String = Path.Combine(bin, "opener")
        Dim opened As String = Path.Combine(opener, "opened")
        Directory.CreateDirectory(Path.GetDirectoryName(manual))
        IO.File.WriteAllText(manual, "%PDF-1.4")
        Directory.CreateDirectory(opener)
        IO.File.Delete(opened)
        ' The script writes to a .new file and then renames it, so the polling loop never reads a
        ' half-written result.
        IO.File.WriteAllText(Path.Combine(opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & opened & ".new' && mv '" & opened & ".new' '" & opened & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(opener, "xdg-open")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        ' The folder is prepended with ':' as on Unix, so this xdg-open is found before the
        ' system's.
        Environment.SetEnvironmentVariable("PATH", opener & ":" & searchPath)
        Try
            ' With the manual present, no message is shown. The opener runs apart from the screen,
            ' hence the polling below for up to about five seconds (51 waits of 100 ms).
            Assert.AreEqual(New String() {}, Press(6).ToArray())
            Dim waited As Integer = 0
            Do Until IO.File.Exists(opened) OrElse waited > 50
                Threading.Thread.Sleep(100)
                waited += 1
            Loop
            Assert.AreEqual(manual, IO.File.ReadAllText(opened).Trim())
        Finally
            ' PATH and the manual are restored even on failure, so other tests see no manual.
            Environment.SetEnvironmentVariable("PATH", searchPath)
            IO.File.Delete(manual)
        End Try
    End Sub

    <Test>
    Public Sub ClosingHandsBackToTheMenu()
        ' Button 0 closes the screen: the observer receives NotifyMenu and the screen is disposed.
        Press(0)
        Assert.IsTrue(menu.Notified)
        Assert.IsTrue(screen.IsDisposed)
    End Sub

End Class
