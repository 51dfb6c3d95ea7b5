' Lists the received CSV files of the logged-in office as a tree of month folders, report code
' folders and files, lets the user delete a folder or file, and prints the selected file with a
' report class chosen by its three-digit code. Load fills four fixed reference grids of codes and
' descriptions and then builds the tree. Selecting a node shows its path and month and sets which
' toolbar buttons are enabled. Printing copies the selected node and month into fields, runs
' PrintExaminationOutcome on a worker thread while the preview form is shown modally, and for
' codes 731 and 832 also registers the parsed data through ExaminationOutcomePrintController. The
' fields selectedTreeNode, selectedTargetYM, messageID, registeredFileNames and identificationNo
' pass data between the UI thread and the worker, so they are set before the thread starts and
' read only after ShowDialog returns.
Imports Business.CarePlan.TO
Imports Business.ControlMaster
Imports Business.Reexamination
Imports Business.Reexamination.TO
Imports Business.ControlMaster.TO
Imports Business.Reexamination.TO.CarePlanRegistrationTarget
Imports Business.Reexamination.TO.UnitageNotificationDefinition
Imports Business.Ledger.MOffice
Imports Util.IO.FileManipulator
Imports Util.Info
Imports Util.Resource.UIMessageResource
Imports Util
Imports Controller.ExaminationOutcomePrint
Imports Print
Imports System.IO
Imports Util.Resource
Imports UI.Hlp.SetFormTitle
Imports UI.Hlp.SetFormHelp


''' <summary>
''' Implementing IMenuClosingHandler lets the menu host call DoHandle to confirm closing. The
''' observers registered in Show are told to show the menu again when the form exits.
''' </summary>
Public Class ExaminationOutcomePrintControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

#Region "DelegateVoid"

    ''' <summary>
    ''' Both delegates exist so the worker thread can use BeginInvoke to queue PrintPreviewFormClose
    ''' and onThrowException onto the preview form's UI thread.
    ''' </summary>
    Private Delegate Sub VoidDelegate()
    Private Delegate Sub ThrowExceptionsDelegate(ByVal ex As Exception)

#End Region

    ''' <summary>
    ''' Collects the observers passed to Show; DoReturn calls NotifyMenu on it when the form exits.
    ''' </summary>
    Private observable As New UIObservable
    ''' <summary>
    ''' SetDataFromCsv overwrites this with column 2 of every record whose kind is "2", so after
    ''' parsing it holds the value from the last such record. Only the 751 report reads it.
    ''' </summary>
    Private identificationNo As String
    ''' <summary>
    ''' One preview form serves the whole life of this form. Each print shows it modally and the
    ''' worker closes it again.
    ''' </summary>
    Private PrintPreviewForm As New PrintPreviewForm
    ''' <summary>
    ''' Taken from the tree when print is pressed and read by the worker thread; the file path, file
    ''' name and parent code all come from this node.
    ''' </summary>
    Private selectedTreeNode As ReceiveDataTreeNode
    ''' <summary>
    ''' A snapshot of idt_TargetYM at print time, used as the target month for every registered
    ''' header and detail.
    ''' </summary>
    Private selectedTargetYM As String
    ''' <summary>
    ''' The worker sets this and the UI thread reads it after the preview closes; an empty value
    ''' means no completion message is shown.
    ''' </summary>
    Private messageID As String = String.Empty
    ''' <summary>
    ''' A one-element array holding the printed CSV file name, passed as the argument of the
    ''' completion message.
    ''' </summary>
    Private registeredFileNames() As String

    ''' <summary>共通項目定義列挙型</summary>
    ''' <remarks></remarks>
    Private Enum CommonFileFormat
        ''' <summary>レコード種別</summary>
        CommonFileFormatRecordKind = 0
        ''' <summary>帳票種別</summary>
        CommonRecordKind = 3
        ''' <summary>識別番号</summary>
        CommonIdentificationNo = 2
    End Enum

    ''' <summary>
    ''' The observer is added before the form is shown, so DoReturn can notify it however the form
    ''' later exits.
    ''' </summary>
    Public Sub Show(observer As IUIObserver)
        observable.AddObserver(observer)
        MyBase.Show()
    End Sub

    ''' <summary>
    '''     フォームロード時の処理です.
    ''' </summary>
    ''' <param name="sender">処理の起因となったオブジェクト</param>
    ''' <param name="e">イベントハンドラに渡されるデータ</param>
    ''' <remarks></remarks>
    Private Sub ExaminationOutcomePrintControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetDirectories in SetTreeNodes throws DirectoryNotFoundException when the office's
        ' receive folder does not exist; that case shows WKW030, and any other failure shows the
        ' general error dialog.
        Try
            ' The target month box is display only; it is filled from the tree selection, never
            ' typed.
            Me.idt_TargetYM.Enabled = False
            '画面共通情報設定
            Dim commonInformation As New CommonInfo
            commonInformation.IsReference = False
            ' The form title is built from this common information, with the reference flag off.
            commonInformation.GamenName = FormName.FormName_PRN
            Me.Text = SetTitle(commonInformation)
            SetFormHelp(Me, ToolStripMenuItem)

            ' Both toolbar buttons start disabled, so nothing can be deleted or printed until a
            ' node is selected.
            ClearExaminationOutcomePrint()

            Me.trv_ReceiveData.Nodes.Clear()
            ' The grids are filled before the tree is built, so they still show their rows when
            ' the receive folder is missing and SetTreeNodes throws.
            SetGridData()
            SetTreeNodes()

        Catch fex As DirectoryNotFoundException
            MessageBoxViewer.ShowDialog("WKW030")
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' グリッドの設定を行います
    ''' </summary>
    ''' <remarks>グリッドに単位数の内容を設定する</remarks>
    Private Sub SetGridData()
        ' Wrapping the description column and auto-sizing every row lets long descriptions show on
        ' several lines instead of being cut off.
        Me.dgv_ReceiveDataList1.Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Me.dgv_ReceiveDataList1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        ' Setting RowCount to 0 and then to the fixed count discards any earlier rows, so the grid
        ' holds exactly these seven rows each time.
        Me.dgv_ReceiveDataList1.RowCount = 0
        Me.dgv_ReceiveDataList1.RowCount = 7
        Me.dgv_ReceiveDataList1.Rows(0).Cells(0).Value = "721"
        Me.dgv_ReceiveDataList1.Rows(0).Cells(1).Value = "返戻・査定増減・保留・保留復活分の単位数と金額"
        Me.dgv_ReceiveDataList1.Rows(1).Cells(0).Value = "731"
        Me.dgv_ReceiveDataList1.Rows(1).Cells(1).Value = "査定増減の単位数と事由"
        Me.dgv_ReceiveDataList1.Rows(2).Cells(0).Value = "741"
        Me.dgv_ReceiveDataList1.Rows(2).Cells(1).Value = "返戻、保留の単位数と事由"
        Me.dgv_ReceiveDataList1.Rows(3).Cells(0).Value = "751"
        Me.dgv_ReceiveDataList1.Rows(3).Cells(1).Value = "審査結果の支払額合計"
        Me.dgv_ReceiveDataList1.Rows(4).Cells(0).Value = "752"
        Me.dgv_ReceiveDataList1.Rows(4).Cells(1).Value = "保険者、提供年月、種類ごとの審査結果の単位数と金額"
        Me.dgv_ReceiveDataList1.Rows(4).Height = 11
        ' Only the first grid sets the width of its description column; the other grids keep their
        ' own widths.
        Me.dgv_ReceiveDataList1.Columns(1).Width = 408
        Me.dgv_ReceiveDataList1.Rows(5).Cells(0).Value = "761"
        Me.dgv_ReceiveDataList1.Rows(5).Cells(1).Value = "過誤申立の決定額"
        Me.dgv_ReceiveDataList1.Rows(6).Cells(0).Value = "762"
        Me.dgv_ReceiveDataList1.Rows(6).Cells(1).Value = "再審査申立、および給付管理票修正による決定額"

        ' The second grid lists the codes 723, 732, 743, 755, 764 and 765, which the tree, the
        ' selection handler and printing all accept as a second group of reports.
        Me.dgv_ReceiveDataList2.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_ReceiveDataList2.RowCount = 0
        Me.dgv_ReceiveDataList2.RowCount = 6
        Me.dgv_ReceiveDataList2.Rows(0).Cells(0).Value = "723"
        Me.dgv_ReceiveDataList2.Rows(0).Cells(1).Value = "返戻・査定増減・保留・保留復活分の単位数と金額"
        Me.dgv_ReceiveDataList2.Rows(1).Cells(0).Value = "732"
        Me.dgv_ReceiveDataList2.Rows(1).Cells(1).Value = "査定増減の単位数と事由"
        Me.dgv_ReceiveDataList2.Rows(2).Cells(0).Value = "743"
        Me.dgv_ReceiveDataList2.Rows(2).Cells(1).Value = "返戻、保留の単位数と事由"
        Me.dgv_ReceiveDataList2.Rows(3).Cells(0).Value = "755"
        Me.dgv_ReceiveDataList2.Rows(3).Cells(1).Value = "保険者、提供年月、種類ごとの審査結果の単位数と金額"
        Me.dgv_ReceiveDataList2.Rows(3).Height = 11
        Me.dgv_ReceiveDataList2.Rows(4).Cells(0).Value = "764"
        Me.dgv_ReceiveDataList2.Rows(4).Cells(1).Value = "過誤申立の決定額"
        Me.dgv_ReceiveDataList2.Rows(5).Cells(0).Value = "765"
        Me.dgv_ReceiveDataList2.Rows(5).Cells(1).Value = "再審査申立、および給付管理票修正による決定額"

        ' The third grid holds the codes 832 and 833; 832 is one of the two codes whose data is
        ' registered after printing.
        Me.dgv_ReceiveDataList3.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_ReceiveDataList3.RowCount = 0
        Me.dgv_ReceiveDataList3.RowCount = 2
        Me.dgv_ReceiveDataList3.Rows(0).Cells(0).Value = "832"
        Me.dgv_ReceiveDataList3.Rows(0).Cells(1).Value = "サービス提供終了確認情報作成の対象となる受給者の一覧表"
        Me.dgv_ReceiveDataList3.Rows(0).Height = 11
        Me.dgv_ReceiveDataList3.Rows(1).Cells(0).Value = "833"
        Me.dgv_ReceiveDataList3.Rows(1).Cells(1).Value = "国保連合会が保有しているサービス提供終了確認者台帳の情報"
        Me.dgv_ReceiveDataList3.Rows(1).Height = 11

        ' The fourth grid lists 841 to 844, each printed by its own report class.
        Me.dgv_ReceiveDataList4.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_ReceiveDataList4.RowCount = 0
        Me.dgv_ReceiveDataList4.RowCount = 4
        Me.dgv_ReceiveDataList4.Rows(0).Cells(0).Value = "841"
        Me.dgv_ReceiveDataList4.Rows(0).Cells(1).Value = "介護予防支援費にかかる原案作成委託料の明細"
        Me.dgv_ReceiveDataList4.Rows(1).Cells(0).Value = "842"
        Me.dgv_ReceiveDataList4.Rows(1).Cells(1).Value = "介護予防ケアマネジメント費にかかる原案作成委託料の明細"
        Me.dgv_ReceiveDataList4.Rows(2).Cells(0).Value = "843"
        Me.dgv_ReceiveDataList4.Rows(2).Cells(1).Value = "原案作成委託料の支払内容の明細"
        Me.dgv_ReceiveDataList4.Rows(3).Cells(0).Value = "844"
        Me.dgv_ReceiveDataList4.Rows(3).Cells(1).Value = "返戻となり原案作成委託料が未支払となった理由"
        Me.dgv_ReceiveDataList4.Rows(3).Height = 11

        ' The grids are for reference only, so no row is left selected; tree selection clears them
        ' again.
        dgv_ReceiveDataList1.ClearSelection()
        dgv_ReceiveDataList2.ClearSelection()
        dgv_ReceiveDataList3.ClearSelection()
        dgv_ReceiveDataList4.ClearSelection()

    End Sub

    ''' <summary>
    '''     ツールバーのボタンが押された時の処理です.
    ''' </summary>
    ''' <param name="sender">処理の起因となったオブジェクト</param>
    ''' <param name="e">イベントハンドラに渡されるデータ</param>
    ''' <remarks></remarks>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                                     Handles tlb_Menu.ButtonClick

        ' The button's position in the toolbar picks the action: 0 exits, 2 deletes, 4 prints and
        ' 6 opens help, while 1, 3 and 5 are separators. Reordering the toolbar buttons changes
        ' which action runs.
        Dim clickedItem As Integer = tlb_Menu.Buttons.IndexOf(e.Button)

        Select Case clickedItem
            Case 0
                '全てが終了した時にUIObservableオブジェクトにメニュー表示の指示をする.
                Me.DoReturn()
            Case 1
                '1:Sep
            Case 2
                '2:削除ボタン
                Dim node As ReceiveDataTreeNode = CType(trv_ReceiveData.SelectedNode, ReceiveDataTreeNode)
                DeleteFile(node)
            Case 3
                '3:Sep
            Case 4
                '4:印刷ボタン
                Me.selectedTreeNode = CType(trv_ReceiveData.SelectedNode, ReceiveDataTreeNode)
                Me.selectedTargetYM = Me.idt_TargetYM.Text
                ' PrintExaminationOutcome runs on this worker thread while ShowDialog below blocks
                ' the UI thread. The worker ends the dialog by queuing PrintPreviewFormClose onto
                ' the preview form, so ShowDialog returns only after printing and any registration
                ' have finished. The preview form's handle is made first, so that the worker always
                ' queues onto it, however soon it ends.
                Dim previewHandle As IntPtr = Me.PrintPreviewForm.Handle
                Dim printThread As New Threading.Thread(AddressOf PrintExaminationOutcome)
                printThread.Start()
                Me.PrintPreviewForm.ShowDialog()
                ' messageID is reset to String.Empty at the start of each print, and only the 731
                ' and 832 cases set it. The completion message therefore appears only after data
                ' was registered, and registeredFileNames supplies the file name for it.
                If Not messageID Is String.Empty Then
                    MessageBoxViewer.ShowDialog(messageID, registeredFileNames)
                End If
                ' Processes the window messages queued while the preview dialog was open before
                ' the click handler returns.
                Application.DoEvents()
            Case 5
                '5:Sep
            Case 6
                'ヘルプ
                'クラス名を渡してください
                Call DoManual("ExaminationOutcomePrintControl")
        End Select

    End Sub

    ''' <summary>
    ''' 「終了ボタン」が押された時の処理です
    ''' </summary>
    Private Sub DoReturn()
        'UIObservableオブジェクトにメニュー表示の指示をする
        observable.NotifyMenu()
        ' The menu is notified before the form is disposed, so observers hear of the exit while
        ' the form still exists.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' 「キャンセルボタン」が押された時の処理です
    ''' </summary>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' 終了時
        If Not e.CloseReason = Windows.Forms.CloseReason.ApplicationExitCall Then
            Dim result As DialogResult = _
                Util.MessageBoxViewer.ShowDialog("QKC004")
            If result = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

#Region "ツリー選択時の内容表示"

    ''' <summary>
    ''' ツリー選択内容変更イベント
    ''' </summary>
    ''' <param name="sender">処理の起因となったオブジェクト</param>
    ''' <param name="e">イベントハンドラに渡されるデータ</param>
    ''' <remarks>ファイル情報を取得する</remarks>
    Private Sub trv_ReceiveData_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trv_ReceiveData.AfterSelect

        ' TreeView内のTreeNodeを選択した時の処理

        ' 選択したTreeNodeを取得
        Dim selectedNode As ReceiveDataTreeNode = CType(e.Node, ReceiveDataTreeNode)

        ' 画面に選択したTreeNodeに紐つくファイルのパスを表示
        ied_FilePath.Text = selectedNode.GetFilePath

        ' The root node has no parent, so both buttons are disabled for it. Any other node is
        ' matched on the first three characters of its parent's text, which for a file node is the
        ' code folder's "code：name" label.
        If Not selectedNode.Parent Is Nothing Then
            ' Every selection of a child node clears the reference grids so no grid row looks
            ' linked to the chosen node.
            Me.dgv_ReceiveDataList1.ClearSelection()
            Me.dgv_ReceiveDataList2.ClearSelection()
            Me.dgv_ReceiveDataList3.ClearSelection()
            Me.dgv_ReceiveDataList4.ClearSelection()
            ' The parent's text must have at least three characters, or Substring throws. Example:
            ' a file under "731：name" gives "731", and SetFileInfo shows the grandparent's text,
            ' the month node's label, as the target month.
            Dim reportCode As String = selectedNode.Parent.Text.Substring(0, 3)
            Select Case reportCode
                Case "721"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "731"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "741"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "751"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "752"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "761"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "762"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "832"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "833"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "723"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "732"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "743"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "755"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "764"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "765"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "841"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "842"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "843"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                Case "844"
                    SetFileInfo(selectedNode.Parent.Parent.Text)

                ' Nodes whose parent is not a code folder, such as month and code folders, can be
                ' deleted but not printed. Files under 831 also end here, because 831 is accepted
                ' when building the tree but is not listed above.
                Case Else
                    Me.idt_TargetYM.Text = ""
                    tlb_btn_Delete.Enabled = True
                    tlb_btn_Print.Enabled = False
            End Select

        Else

            ' The root can be neither deleted nor printed.
            Me.idt_TargetYM.Text = ""
            tlb_btn_Delete.Enabled = False
            tlb_btn_Print.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' 選択ファイル情報表示処理
    ''' </summary>
    ''' <param name="targetYM"></param>
    ''' <remarks></remarks>
    Private Sub SetFileInfo(ByVal targetYM As String)
        '対象年月
        Me.idt_TargetYM.Text = targetYM

        tlb_btn_Delete.Enabled = True
        tlb_btn_Print.Enabled = True
    End Sub

#End Region

#Region "ツリー構築"

    ''' <summary>
    ''' ファイル情報を初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearExaminationOutcomePrint()
        ' Disabling the buttons together with clearing the tree keeps the toolbar from acting on
        ' nodes that are gone.
        tlb_btn_Delete.Enabled = False
        tlb_btn_Print.Enabled = False

        Me.ied_FilePath.Clear()
        Me.trv_ReceiveData.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' ツリー構築処理
    ''' </summary>
    Private Sub SetTreeNodes()
        ' BeginUpdate holds back redrawing until EndUpdate, while every month, code and file node
        ' is added.
        trv_ReceiveData.BeginUpdate()
        '事業所番号の取得
        Dim officeNo As String = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeNo
        Dim applicationDirectory As String = ApplicationInfo.GetInstance.GetApplicationDirectory
        applicationDirectory = applicationDirectory.Substring(0, applicationDirectory.Length - 1)
        ' The backslashes become slashes so the path can be resolved as a relative URI reference
        ' against the base.
        Dim receiveDataPath = ("..\kaigo_D\Datarcv\" + officeNo).Replace("\"c, "/"c)
        Dim tarpath As New Uri(applicationDirectory)
        Dim receiveDataFolder As New Uri(tarpath, receiveDataPath)
        ' LocalPath turns the resolved URI back into a file system path, both for display and for
        ' the root node.
        ied_FilePath.Text = receiveDataFolder.LocalPath
        ' The root node keeps the folder path, so selecting it shows the receive folder in
        ' ied_FilePath.
        Dim rootNodeDR As New ReceiveDataTreeNode(receiveDataFolder.LocalPath)
        rootNodeDR.Text = "受信データ"
        Me.trv_ReceiveData.Nodes.Add(rootNodeDR)
        SetTargetYMNodes(receiveDataFolder.LocalPath, trv_ReceiveData.TopNode)
        rootNodeDR.Expand()
        ' The root is expanded along with its first month node, if any, which is the first one in
        ' DescendingComparer order.
        If Not rootNodeDR.FirstNode Is Nothing Then
            rootNodeDR.FirstNode.Expand()
        End If
        trv_ReceiveData.EndUpdate()
    End Sub

    ''' <summary>
    ''' 対象年月ノード設定処理
    ''' </summary>
    ''' <param name="path"></param>
    ''' <param name="node"></param>
    ''' <remarks></remarks>
    Private Sub SetTargetYMNodes(ByVal path As String, ByVal node As TreeNode)
        ' A missing receive folder makes GetDirectories throw DirectoryNotFoundException here,
        ' which Load reports as WKW030.
        Dim folderArray As String() = System.IO.Directory.GetDirectories(path)
        ' The month folders are ordered with DescendingComparer before nodes are added, which
        ' fixes which month is the root's first child.
        Dim comparer As System.Collections.IComparer = New DescendingComparer
        Array.Sort(folderArray, comparer)
        For Each dirName As String In folderArray
            Dim fileNode As New ReceiveDataTreeNode(dirName)
            Dim dirInfo As New DirectoryInfo(dirName)
            'フォルダ名を和暦に変換する
            fileNode.Text = DateUtil.ToJapaneseMonth(dirInfo.Name)
            'フォルダ名に対応した和暦がない場合に対象外とする
            If Not fileNode.Text.Equals("") Then
                node.Nodes.Add(fileNode)
                ' Code folders are read only for months that produced a label; a skipped month
                ' hides its whole subtree.
                SetIdentificationNode(dirInfo.FullName, fileNode)
            End If
        Next dirName
    End Sub

    ''' <summary>
    ''' 識別ノード設定処理
    ''' </summary>
    ''' <param name="path"></param>
    ''' <param name="node"></param>
    ''' <remarks></remarks>
    Private Sub SetIdentificationNode(ByVal path As String, ByVal node As TreeNode)
        ' The code and name list is fetched once for each month folder and then searched for every
        ' code folder in it.
        Dim folderArray As String() = System.IO.Directory.GetDirectories(path)
        Dim headerName As String = String.Empty
        Dim printController As New ExaminationOutcomePrintController()
        Dim controlMasterList As IList = printController.GetReceiveName("A090")
        For Each dirName As String In folderArray
            Dim fileNode As New ReceiveDataTreeNode(dirName)
            Dim dirInfo As New DirectoryInfo(dirName)
            fileNode.Text = dirInfo.Name

            ' Only these twenty code folders are considered; folders with any other name are
            ' ignored, together with their files.
            If fileNode.Text.Equals("721") OrElse
                fileNode.Text.Equals("731") OrElse
                fileNode.Text.Equals("741") OrElse
                fileNode.Text.Equals("751") OrElse
                fileNode.Text.Equals("752") OrElse
                fileNode.Text.Equals("761") OrElse
                fileNode.Text.Equals("762") OrElse
                fileNode.Text.Equals("831") OrElse
                fileNode.Text.Equals("832") OrElse
                fileNode.Text.Equals("833") OrElse
                fileNode.Text.Equals("723") OrElse
                fileNode.Text.Equals("732") OrElse
                fileNode.Text.Equals("743") OrElse
                fileNode.Text.Equals("755") OrElse
                fileNode.Text.Equals("764") OrElse
                fileNode.Text.Equals("765") OrElse
                fileNode.Text.Equals("841") OrElse
                fileNode.Text.Equals("842") OrElse
                fileNode.Text.Equals("843") OrElse
                fileNode.Text.Equals("844") Then

                ' A code folder is added to the tree only when the list holds its code, and its
                ' label becomes "code：name" with a full-width colon, which PrintExaminationOutcome
                ' later splits on. Example: folder 741 with a matching entry becomes "741：" plus
                ' the name.
                headerName = String.Empty
                For j As Integer = 0 To controlMasterList.Count - 1
                    Dim cn As CodeName = CType(controlMasterList(j), CodeName)
                    If cn.GetCode.Equals(fileNode.Text) Then
                        headerName = fileNode.Text + "：" + cn.GetName()
                        fileNode.Text = headerName
                        node.Nodes.Add(fileNode)
                        Exit For
                    End If
                Next
                ' SetFileNode also fills nodes that were never added, so the files of a code
                ' missing from the list stay out of the tree.
                SetFileNode(dirInfo.FullName, fileNode)

            End If

        Next dirName
    End Sub

    ''' <summary>
    ''' ファイルノード設定処理
    ''' </summary>
    ''' <param name="path"></param>
    ''' <param name="node"></param>
    ''' <remarks></remarks>
    Private Sub SetFileNode(ByVal path As String, ByVal node As TreeNode)
        ' 使用するファイル名を指定
        Dim fileArray As String() = FindFiles(path, "*csv")
        ' ディレクトリパス内で使用するファイルを捜し、順にTreeNodeオブジェクトを生成しリストボックスにセット
        For Each fileName As String In fileArray
            ' Each file node keeps its full path for selection display, deletion and printing,
            ' while its label is only the file name.
            Dim fileNode As New ReceiveDataTreeNode(fileName)
            Dim csvFileInfo As New System.IO.FileInfo(fileName)

            ' Image index 2 marks file nodes; folder nodes keep the tree's default image.
            fileNode.ImageIndex = 2
            fileNode.SelectedImageIndex = 2
            fileNode.Text = csvFileInfo.Name
            node.Nodes.Add(fileNode)

        Next fileName
    End Sub

#End Region

    ''' <summary>
    ''' ファイルを削除する。
    ''' </summary>
    ''' <param name="selectedNode">削除するファイルの情報が入っているTreeNode情報</param>
    ''' <remarks></remarks>
    Private Sub DeleteFile(ByVal selectedNode As ReceiveDataTreeNode)
        ' Failures not caught by the inner blocks, such as GetAttributes failing because the path
        ' no longer exists, rebuild the whole tree from disk and show WKW054.
        Try

            Dim delFileName As String = selectedNode.GetFilePath()

            ' フォルダの場合、可能性のあるExceptionをとるのではなくConfirmで対応する
            Dim attr As FileAttributes = System.IO.File.GetAttributes(delFileName)

            ' A path with the Directory attribute is handled as a folder, and anything else as a
            ' file.
            If (attr And FileAttributes.Directory) <> 0 Then
                ' フォルダの場合
                Dim msgArgs(0) As String
                ' The confirmation and error messages show only the last part of the path.
                msgArgs(0) = System.IO.Path.GetFileName(delFileName)

                ' QKC025 asks before a folder is deleted; any answer except Yes leaves everything
                ' unchanged.
                Dim rtn As DialogResult = Util.MessageBoxViewer.ShowDialog("QKC025", msgArgs)
                If rtn = Windows.Forms.DialogResult.Yes Then
                    Try
                        'ファイルが読み取り専用でないかチェック
                        CheckReadOnly(delFileName)
                        ' 指定したファイルを削除する
                        System.IO.Directory.Delete(delFileName, True)
                        ' The node is removed only after the delete succeeds, so the tree never
                        ' drops a folder still on disk.
                        selectedNode.Remove()
                    Catch ioe As System.IO.IOException
                        ' ファイルが削除できないエラー
                        trv_ReceiveData.Nodes.Clear()
                        Me.SetTreeNodes()
                        MessageBoxViewer.ShowDialog("WKW055", msgArgs)
                    Catch bex As Business.BusinessException
                        MessageBoxViewer.ShowWarningDialog(bex)
                    End Try
                End If
            Else
                ' Only files with the Archive attribute, or Normal where the system keeps no archive
                ' bit (Mono), are offered for deletion. Other files get no prompt and no message.
                If (attr And (FileAttributes.Archive Or FileAttributes.Normal)) <> 0 Then
                    ' ファイルの場合
                    Dim msgArgs(0) As String
                    msgArgs(0) = System.IO.Path.GetFileName(delFileName)

                    ' QKC026 asks before a single file is deleted.
                    Dim rtn As DialogResult = Util.MessageBoxViewer.ShowDialog("QKC026", msgArgs)
                    If rtn = Windows.Forms.DialogResult.Yes Then
                        Try
                            ' 指定したファイルを削除する
                            System.IO.File.Delete(delFileName)
                            ' Only the file's node is removed, and its parent folder stays in the
                            ' tree even when it is now empty.
                            selectedNode.Remove()
                        Catch uae As UnauthorizedAccessException
                            ' ファイルにアクセスする権限がない場合
                            Util.MessageBoxViewer.ShowDialog("WKN117", msgArgs)
                        Catch ioe As System.IO.IOException
                            ' ファイルが削除できないエラー
                            Util.MessageBoxViewer.ShowDialog("WKN118")
                        End Try
                    End If
                End If

            End If

        Catch ex As Exception
            ' 該当ファイルの削除に失敗した時

            trv_ReceiveData.Nodes.Clear()
            SetTreeNodes()

            'フォルダへのアクセス権限
            MessageBoxViewer.ShowDialog("WKW054")
        End Try

    End Sub

    ''' <summary>
    ''' ファイルフォルダが読み取り専用となっていいないかをチェックする。
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <remarks></remarks>
    Private Sub CheckReadOnly(ByVal filePath As String)

        ' Checks the folder's own files first, then each subfolder depth-first, and stops at the
        ' first read-only file found. The message argument is the name of the folder checked at
        ' that level, so the message names the folder that directly holds the read-only file.
        Try
            Dim msgArgs(0) As String
            msgArgs(0) = System.IO.Path.GetFileName(filePath)

            Dim files() As String = System.IO.Directory.GetFiles(filePath)
            Dim fileIndex As Integer = 0
            ' Do...Loop Until runs its body before testing, so the length check keeps an empty
            ' folder from indexing an empty array.
            If files.Length > 0 Then
                Do
                    Dim attr As System.IO.FileAttributes = System.IO.File.GetAttributes(files(fileIndex))
                    If (attr And System.IO.FileAttributes.ReadOnly) <> 0 Then
                        Dim message As String = UIMessageResource.GetInstance.GetUIMessage("WKB054", msgArgs).GetMessage
                        Throw New Business.BusinessException(message, New Exception)
                    End If
                    fileIndex = fileIndex + 1
                Loop Until fileIndex = files.Length
            End If

            ' Subfolders are checked by calling this method again, so every level below the
            ' selected folder is checked before anything is deleted.
            Dim subdirectories() As String = System.IO.Directory.GetDirectories(filePath)
            Dim subdirectoryIndex As Integer = 0
            If subdirectories.Length > 0 Then
                Do
                    CheckReadOnly(subdirectories(subdirectoryIndex))
                    subdirectoryIndex = subdirectoryIndex + 1
                Loop Until subdirectoryIndex = subdirectories.Length
            End If

        Catch bex As Business.BusinessException
            ' Only BusinessException is caught and thrown again. Others, such as
            ' UnauthorizedAccessException while listing, reach DeleteFile's outer catch, which
            ' rebuilds the tree and shows WKW054.
            Throw bex
        End Try


    End Sub

    ''' <summary>
    ''' 選択されたTreeNodeに紐つく帳票印刷処理です
    ''' </summary>
    Private Sub PrintExaminationOutcome()
        ' Runs on the worker thread started by the print button; it reads only the fields set
        ' before the thread started.
        Try
            '選択されたTreeNodeを取得する。
            Dim selectNode As ReceiveDataTreeNode = selectedTreeNode
            ' The full CSV path is parsed, while the node's text, the bare file name, is stored
            ' with the registered data.
            Dim selectNodeFilePath As String = selectNode.GetFilePath()
            Dim selectNodeText As String = selectNode.Text
            Dim files(0) As String
            files(0) = selectNodeText
            '伝送年月別識別番号
            Dim codeAndName As String()
            ' The parent's "code：name" label is split on the full-width colon, so element 0 is the
            ' bare code, for example "731".
            codeAndName = Split(selectNode.Parent.Text, "：")
            messageID = String.Empty
            Dim receiveDataTO As Business.Reexamination.TO.ReceiveData = Nothing
            If Not selectNode.Parent Is Nothing Then
                ' Code 833 uses SetDataFromCsv833, which keeps every kind-2 record as a detail
                ' row; all other codes use SetDataFromCsv, which sorts records into header,
                ' details and trailer.
                Select Case codeAndName(0)
                    Case "833"
                        receiveDataTO = SetDataFromCsv833(selectNodeFilePath)
                    Case Else
                        receiveDataTO = SetDataFromCsv(selectNodeFilePath)
                End Select
            End If

            ' A reader that failed has already shown EKW043 and returned Nothing, so nothing is
            ' printed or registered, but the preview is still closed below.
            If Not selectNode.Parent Is Nothing AndAlso Not receiveDataTO Is Nothing Then
                Select Case codeAndName(0)
                    Case "721"
                        Dim reportPrint As New ExaminationDecisionReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "731"
                        '印刷内容
                        Dim reportPrint As New UnitageNotificationReportPrint
                        reportPrint.Print(receiveDataTO)
                        '単位数通知データの登録
                        RegistUnitageNotification(receiveDataTO, selectNodeText)
                        messageID = "IKI016"
                        registeredFileNames = files
                    Case "741"
                        Dim reportPrint As New ReturnEnumerationReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "751"
                        Dim reportPrint As New PaymentDecisionNotificationReportPrint
                        ' Only the 751 report also gets identificationNo, the value left by the
                        ' parse just done.
                        reportPrint.Print(receiveDataTO, identificationNo)
                    Case "752"
                        Dim reportPrint As New PaymentDecisionBreakdownReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "761"
                        Dim reportPrint As New MalpracticeDecisionReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "762"
                        Dim reportPrint As New ReexaminationDecisionReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "832"
                        '印刷内容
                        Dim reportPrint As New CarePlanRegistListReportPrint
                        reportPrint.Print(receiveDataTO)
                        '介護予防マネジメント費対象者一覧データの登録
                        RegistCarePlanTarget(receiveDataTO, selectNodeText)
                        messageID = "IKI016"
                        registeredFileNames = files
                    Case "833"
                        Dim reportPrint As New CarePlanTargetLedgerInfoReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "723"
                        Dim reportPrint As New ExaminationDecisionSOReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "732"
                        Dim reportPrint As New UnitageNotificationSOReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "743"
                        Dim reportPrint As New ReturnEnumerationSOReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "755"
                        Dim reportPrint As New PaymentDecisionBreakdownSOReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "764"
                        Dim reportPrint As New MalpracticeDecisionSOReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "765"
                        Dim reportPrint As New ReexaminationDecisionSOReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "841"
                        Dim reportPrint As New DraftMakeItkDetailSPReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "842"
                        Dim reportPrint As New DraftMakeItkDetailCMReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "843"
                        Dim reportPrint As New DraftMakeItkPaymentDetailReportPrint
                        reportPrint.Print(receiveDataTO)
                    Case "844"
                        Dim reportPrint As New DraftmakeItkNotPaymentListReportPrint
                        reportPrint.Print(receiveDataTO)
                End Select
            End If
        Catch ex As Exception
            ' Clearing messageID stops the completion message after a failure. On the worker
            ' thread the exception is queued to onThrowException on the preview form's thread;
            ' otherwise it is thrown again here.
            messageID = String.Empty
            If Me.PrintPreviewForm.InvokeRequired Then
                Me.PrintPreviewForm.BeginInvoke(New ThrowExceptionsDelegate(AddressOf onThrowException), ex)
            Else
                Throw ex
            End If
        End Try

        ' The close is queued after any exception call, so the UI thread handles them in that
        ' order and ShowDialog then returns.
        If Me.PrintPreviewForm.InvokeRequired Then
            Me.PrintPreviewForm.BeginInvoke(New VoidDelegate(AddressOf PrintPreviewFormClose))
        Else
            Me.PrintPreviewForm.Close()
        End If

    End Sub

    ''' <summary>
    ''' Only the message is kept, so the original exception type and stack trace are lost when it is
    ''' raised on the UI thread.
    ''' </summary>
    Public Sub onThrowException(ex As Exception)
        Throw New System.Exception(ex.Message)

    End Sub

    ''' <summary>
    ''' Closing the preview ends the ShowDialog in the print button handler.
    ''' </summary>
    Public Sub PrintPreviewFormClose()
        Me.PrintPreviewForm.Close()
    End Sub

    ''' <summary>
    ''' CSVファイルを読み込みTOへ格納する
    ''' </summary>
    ''' <param name="filePath">csvまでのパス</param>
    ''' <returns>csv内容を格納したTO</returns>
    ''' <remarks></remarks>
    Private Function SetDataFromCsv(ByVal filePath As String) As Business.Reexamination.TO.ReceiveData
        ' Reads the file as Shift_JIS and removes every double quote before splitting on commas,
        ' so each comma starts a new field, quoted or not.
        Try

            Dim receiveDataTO As Business.Reexamination.TO.ReceiveData = New Business.Reexamination.TO.ReceiveData
            'ファイル読み込み
            Using reader As New StreamReader(filePath, System.Text.Encoding.GetEncoding("Shift_JIS"))
                Dim dataArr As String()
                Dim record As String
                While reader.Peek >= 0
                    record = reader.ReadLine
                    record = record.Replace("""", "")
                    ' Comparing a string to Nothing in Visual Basic is also true for an empty
                    ' string, so blank lines are skipped.
                    If Not record = Nothing Then
                        dataArr = record.Split(","c)

                        ' Only records whose column 0 is "2" are used. The first letter of column
                        ' 3 routes the record: H to the header, D to the details and T to the
                        ' trailer, and other letters are dropped. Example: "2,x,ID,D..." is added
                        ' as a detail row.
                        If dataArr(CommonFileFormat.CommonFileFormatRecordKind) = "2" Then
                            ' The identification number is taken from every kind-2 record before
                            ' its column 3 is checked, so the last kind-2 record decides the
                            ' value.
                            identificationNo = dataArr(CommonFileFormat.CommonIdentificationNo)
                            ' An empty column 3 is skipped; a record with fewer than four fields
                            ' throws, which is caught below and shows EKW043.
                            If dataArr(CommonFileFormat.CommonRecordKind).Length > 0 Then
                                Select Case dataArr(CommonFileFormat.CommonRecordKind).Substring(0, 1)

                                    Case "H"
                                        receiveDataTO.SetHeaderData(dataArr)
                                    Case "D"
                                        receiveDataTO.AddDetailData(dataArr)
                                    Case "T"
                                        receiveDataTO.AddTrailerData(dataArr)

                                End Select
                            End If
                        End If

                    End If

                End While
            End Using
            ' Returns the filled object only once every line has been read and the file closed.
            Return receiveDataTO
        Catch ex As Exception
            'その他処理が続行できない不正
            MessageBoxViewer.ShowDialog("EKW043")
        End Try
        ' This return is reached only after the catch has shown EKW043, which tells the caller to
        ' skip printing.
        Return Nothing
    End Function

    ''' <summary>
    ''' CSVファイルを読み込みTOへ格納する
    ''' </summary>
    ''' <param name="filePath">csvまでのパス</param>
    ''' <returns>csv内容を格納したTO</returns>
    ''' <remarks></remarks>
    Private Function SetDataFromCsv833(ByVal filePath As String) As Business.Reexamination.TO.ReceiveData
        ' Unlike SetDataFromCsv, this ignores column 3 and never sets identificationNo: every
        ' kind-2 record becomes a detail row, and the header and trailer stay empty.
        Try

            Dim receiveDataTO As Business.Reexamination.TO.ReceiveData = New Business.Reexamination.TO.ReceiveData
            'ファイル読み込み
            Using reader As New StreamReader(filePath, System.Text.Encoding.GetEncoding("Shift_JIS"))
                Dim dataArr As String()
                Dim record As String
                While reader.Peek >= 0
                    record = reader.ReadLine
                    record = record.Replace("""", "")
                    ' Blank lines are skipped, because an empty string equals Nothing in this
                    ' comparison.
                    If Not record = Nothing Then
                        dataArr = record.Split(","c)

                        If dataArr(CommonFileFormat.CommonFileFormatRecordKind) = "2" Then
                            receiveDataTO.AddDetailData(dataArr)

                        End If

                    End If

                End While
            End Using
            ' Any read failure returns Nothing after EKW043, as in SetDataFromCsv.
            Return receiveDataTO
        Catch ex As Exception
            'その他処理が続行できない不正
            MessageBoxViewer.ShowDialog("EKW043")
        End Try
        Return Nothing
    End Function

#Region "単位数通知書読込データ登録"

    ''' <summary>
    ''' 単位数通知書読込データの登録を行う
    ''' </summary>
    ''' <param name="splitData">取り込んだTO</param>
    ''' <param name="fileName">印刷するファイル</param>
    ''' <remarks></remarks>
    Private Sub RegistUnitageNotification(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal fileName As String)
        ' The header is registered first, then every detail row is built into one list and
        ' registered in a single call. With no detail rows an empty list is still passed.
        Dim printController As New ExaminationOutcomePrintController()
        Dim unitageNotificationDetailList As IList = New ArrayList
        '単位数通知書ヘッダtoの登録
        Dim unitageNotificationHeaderTO As UnitageNotificationHeader = AssembleUnitageNotificationHeader(splitData, fileName)
        printController.RegistUnitageNotificationHeader(unitageNotificationHeaderTO)
        For i As Integer = 0 To splitData.GetDetailCount - 1
            '単位数通知書明細to作成
            unitageNotificationDetailList.Add(AssembleUnitageNotificationDetail(splitData, fileName, i))
        Next
        '単位数通知書明細toリスト登録
        printController.RegistUnitageNotificationDetail(unitageNotificationDetailList)

    End Sub

    ''' <summary>
    ''' 単位数通知書ヘッダTO作成
    ''' </summary>
    ''' <param name="splitData">単位数通知書TO</param>
    ''' <param name="fileName">帳票区分ファイル</param>
    ''' <returns>単位数通知書ヘッダTO</returns>
    ''' <remarks></remarks>
    Private Function AssembleUnitageNotificationHeader(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal fileName As String) As UnitageNotificationHeader
        Dim unitageNotificationHeaderTO As New UnitageNotificationHeader
        ' The target month is what idt_TargetYM, which only tree selection fills, showed when
        ' print was pressed, converted from era style to a western month.
        unitageNotificationHeaderTO.SetTargetYM(DateUtil.ToDominicalMonth(Me.selectedTargetYM))
        unitageNotificationHeaderTO.SetFileName(fileName)
        ' Each header value comes from the header record at the position given by
        ' UnitageNotificationHeaders.
        unitageNotificationHeaderTO.SetStyleNo(splitData.GetHeaderData(UnitageNotificationHeaders.StyleNo))
        unitageNotificationHeaderTO.SetReportKind(splitData.GetHeaderData(UnitageNotificationHeaders.ReportKind))
        unitageNotificationHeaderTO.SetOfficeNo(splitData.GetHeaderData(UnitageNotificationHeaders.OfficeNo))
        unitageNotificationHeaderTO.SetOfficeName(splitData.GetHeaderData(UnitageNotificationHeaders.OfficeName))
        unitageNotificationHeaderTO.SetExaminationYM(splitData.GetHeaderData(UnitageNotificationHeaders.ExaminationYM))
        unitageNotificationHeaderTO.SetCreateYMD(splitData.GetHeaderData(UnitageNotificationHeaders.CreateYMD))
        unitageNotificationHeaderTO.SetPage(splitData.GetHeaderData(UnitageNotificationHeaders.Page))
        unitageNotificationHeaderTO.SetInsuranceAssociationName(splitData.GetHeaderData(UnitageNotificationHeaders.InsuranceAssociationName))

        unitageNotificationHeaderTO.SetCommitteeName(splitData.GetHeaderData(UnitageNotificationHeaders.CommitteeName))
        unitageNotificationHeaderTO.SetInformativeMatter(splitData.GetHeaderData(UnitageNotificationHeaders.InformativeMatter))
        Return unitageNotificationHeaderTO
    End Function

    ''' <summary>
    ''' 単位数通知書明細TO作成
    ''' </summary>
    ''' <param name="splitData">単位数通知書TO</param>
    ''' <param name="fileName">帳票区分ファイル</param>
    ''' <param name="rowCount">行数</param>
    ''' <returns>単位数通知書明細TO</returns>
    ''' <remarks></remarks>
    Private Function AssembleUnitageNotificationDetail(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal fileName As String, ByVal rowCount As Integer) As UnitageNotificationDetail
        Dim unitageNotificationDetailTO As New UnitageNotificationDetail

        ' The detail's office number comes from the logged-in office, while the header's comes
        ' from the file's header record.
        Dim officeNo As String = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeNo
        unitageNotificationDetailTO.SetOfficeNo(officeNo)
        unitageNotificationDetailTO.SetTargetYM(DateUtil.ToDominicalMonth(Me.selectedTargetYM))
        unitageNotificationDetailTO.SetFileName(fileName)
        unitageNotificationDetailTO.SetStyleNo(splitData.GetDetailData(rowCount, UnitageNotificationDetails.StyleNo))
        unitageNotificationDetailTO.SetReportKind(splitData.GetDetailData(rowCount, UnitageNotificationDetails.ReportKind))
        ' A six-digit insurance number is padded with "00" to eight digits, so "123456" becomes
        ' "00123456"; other lengths are stored unchanged.
        If splitData.GetDetailData(rowCount, UnitageNotificationDetails.InsuranceNo).Length = 6 Then
            unitageNotificationDetailTO.SetInsuranceNo("00" + splitData.GetDetailData(rowCount, UnitageNotificationDetails.InsuranceNo))
        Else
            unitageNotificationDetailTO.SetInsuranceNo(splitData.GetDetailData(rowCount, UnitageNotificationDetails.InsuranceNo))
        End If
        unitageNotificationDetailTO.SetInsuredNo(splitData.GetDetailData(rowCount, UnitageNotificationDetails.InsuredNo))
        unitageNotificationDetailTO.SetUserName(splitData.GetDetailData(rowCount, UnitageNotificationDetails.UserName))
        unitageNotificationDetailTO.SetServiceYM(splitData.GetDetailData(rowCount, UnitageNotificationDetails.ServiceYM))
        unitageNotificationDetailTO.SetServiceKindCode(splitData.GetDetailData(rowCount, UnitageNotificationDetails.ServiceKindCode))
        unitageNotificationDetailTO.SetServiceItemCode(splitData.GetDetailData(rowCount, UnitageNotificationDetails.ServiceItemCode))
        unitageNotificationDetailTO.SetFluctuationUnitage(splitData.GetDetailData(rowCount, UnitageNotificationDetails.FluctuationUnitage))

        ' The assessment reason is kept in a variable because it is both stored and used below to
        ' decide whether Substance2 is parsed.
        Dim assessmentReason As String = splitData.GetDetailData(rowCount, UnitageNotificationDetails.AssessmentReason)
        unitageNotificationDetailTO.SetAssessmentReason(assessmentReason)
        unitageNotificationDetailTO.SetSubstance1(splitData.GetDetailData(rowCount, UnitageNotificationDetails.Substance1))
        unitageNotificationDetailTO.SetSubstance2(splitData.GetDetailData(rowCount, UnitageNotificationDetails.Substance2))

        ' Only assessment reasons C to G carry the fixed and claimed unit counts inside Substance2.
        ' Other rows leave them unset.
        If assessmentReason.Equals("C") OrElse assessmentReason.Equals("D") OrElse assessmentReason.Equals("E") OrElse assessmentReason.Equals("F") OrElse assessmentReason.Equals("G") Then
            unitageNotificationDetailTO.SetFixationUnitage(GetFixationUnitage(splitData.GetDetailData(rowCount, UnitageNotificationDetails.Substance2)))
            unitageNotificationDetailTO.SetClaimUnitage(GetClaimUnitage(splitData.GetDetailData(rowCount, UnitageNotificationDetails.Substance2)))
        End If
        Return unitageNotificationDetailTO
    End Function

    ''' <summary>
    ''' 単位数作成
    ''' </summary>
    ''' <param name="substance">要素</param>
    ''' <returns>確定単位数</returns>
    ''' <remarks></remarks>
    Private Function GetFixationUnitage(ByVal substance As String) As String
        ' The text between the first full-width "（" and the first full-width "）" is taken, "単" is
        ' removed, full-width characters are narrowed and spaces trimmed. Example: "（１２３単）…" gives
        ' "123". A missing "）" makes Substring throw, and the print's catch handles it.
        Dim fixationStartIndex As Integer = substance.IndexOf("（")
        Dim fixationEndIndex As Integer = substance.IndexOf("）")
        Dim fixation As String = substance.Substring(fixationStartIndex + 1, fixationEndIndex - fixationStartIndex - 1)
        '全角を半角へ
        Return StrConv(fixation.Replace("単", ""), VbStrConv.Narrow, 0).Trim(" "c)
    End Function

    ''' <summary>
    ''' 請求単位数作成
    ''' </summary>
    ''' <param name="substance">要素</param>
    ''' <returns>請求単位数</returns>
    ''' <remarks></remarks>
    Private Function GetClaimUnitage(ByVal substance As String) As String
        ' Takes the first "（" after the first "）" and the next "）" after that, so it reads the
        ' second bracketed value. Example: "（１２３単）（１５０単）" gives "150".
        Dim fixationEndIndex As Integer = substance.IndexOf("）")
        Dim claimStartIndex As Integer = substance.IndexOf("（", fixationEndIndex)
        Dim claimEndIndex As Integer = substance.IndexOf("）", claimStartIndex)
        Dim claim As String = substance.Substring(claimStartIndex + 1, claimEndIndex - claimStartIndex - 1)
        '全角を半角へ
        Return StrConv(claim.Replace("単", ""), VbStrConv.Narrow, 0).Trim(" "c)
    End Function

#End Region

#Region "介護予防マネジメント費対象者一覧データの登録"

    ''' <summary>
    ''' 介護予防マネジメント費対象者一覧データを登録する
    ''' </summary>
    ''' <param name="splitData">取り込んだTO</param>
    ''' <param name="fileName">単位数通知書読込データの登録を行う</param>
    ''' <remarks></remarks>
    Private Sub RegistCarePlanTarget(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal fileName As String)
        ' The header, the target month, the file name and all detail rows go to the controller as
        ' one object in a single call.
        Dim printController As New ExaminationOutcomePrintController()
        'ケアプラン達成状況情報の登録
        printController.RegistCarePlanTarget(AssembleCarePlanAchievementInfo(splitData, fileName))
    End Sub

    ''' <summary>
    ''' ケアプラン達成状況情報のＴＯ作成
    ''' </summary>
    ''' <param name="splitData">ケアプラン達成状況情報TO</param>
    ''' <param name="fileName">帳票区分ファイル</param>
    ''' <returns>ケアプラン達成状況情報のＴＯ</returns>
    ''' <remarks>ケアプラン達成状況情報のＴＯを作成する</remarks>
    Private Function AssembleCarePlanAchievementInfo(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal fileName As String) As CarePlanTargetAchievementInfo
        Dim carePlanTargetAchievementInfoTO As New CarePlanTargetAchievementInfo

        ' Uses the same month conversion as the unit-count registration, so both kinds of data
        ' share the target month format.
        carePlanTargetAchievementInfoTO.SetTargetYMM(DateUtil.ToDominicalMonth(Me.selectedTargetYM))
        carePlanTargetAchievementInfoTO.SetFileName(fileName)
        carePlanTargetAchievementInfoTO.SetCarePlanHeader(AssembleCarePlanHeader(splitData))

        ' One detail object is added for each parsed detail row, in file order.
        For i As Integer = 0 To splitData.GetDetailCount - 1
            carePlanTargetAchievementInfoTO.AddCarePlanTargetAchievementDetails(AssembleCarePlanDetail(splitData, i))
        Next

        Return carePlanTargetAchievementInfoTO
    End Function

    ''' <summary>
    ''' ケアプランヘッダTO作成
    ''' </summary>
    ''' <param name="splitData">単位数通知書TO</param>
    ''' <returns>ケアプランヘッダTO</returns>
    ''' <remarks></remarks>
    Private Function AssembleCarePlanHeader(ByVal splitData As Business.Reexamination.TO.ReceiveData) As CarePlanHeader
        Dim carePlanHeaderTO As New Business.CarePlan.TO.CarePlanHeader
        ' Each header value comes from the header record at the position given by
        ' CarePlanTargetHeaders.
        carePlanHeaderTO.SetPrefixNo(splitData.GetHeaderData(CarePlanTargetHeaders.PrefixNumber))
        carePlanHeaderTO.SetOfficeNo(splitData.GetHeaderData(CarePlanTargetHeaders.OfficeNo))
        carePlanHeaderTO.SetOfficeName(splitData.GetHeaderData(CarePlanTargetHeaders.OfficeName))
        carePlanHeaderTO.SetCreateYMD(splitData.GetHeaderData(CarePlanTargetHeaders.CreationDate))
        ' CInt throws when the page field is not numeric, which stops registration and reaches the
        ' print's catch.
        carePlanHeaderTO.SetPage(CInt(splitData.GetHeaderData(CarePlanTargetHeaders.Page)))
        carePlanHeaderTO.SetInsuranceAssociationName(splitData.GetHeaderData(CarePlanTargetHeaders.InsuranceAssociationName))
        Return carePlanHeaderTO
    End Function

    ''' <summary>
    ''' ケアプラン明細TO作成
    ''' </summary>
    ''' <param name="splitData">単位数通知書TO</param>
    ''' <param name="rowCount">行数</param>
    ''' <returns>ケアプラン明細TO</returns>
    ''' <remarks></remarks>
    Private Function AssembleCarePlanDetail(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal rowCount As Integer) As CarePlanTargetAchievementDetail
        Dim carePlanDetailTO As New CarePlanTargetAchievementDetail
        ' Pads six-digit insurance numbers with "00", as in the unit-count details, so "123456" is
        ' stored as "00123456".
        If splitData.GetDetailData(rowCount, CarePlanTargetDetails.InsuranceNo).Length = 6 Then
            carePlanDetailTO.SetInsuranceNo("00" + splitData.GetDetailData(rowCount, CarePlanTargetDetails.InsuranceNo))
        Else
            carePlanDetailTO.SetInsuranceNo(splitData.GetDetailData(rowCount, CarePlanTargetDetails.InsuranceNo))
        End If
        carePlanDetailTO.SetInsuranceName(splitData.GetDetailData(rowCount, CarePlanTargetDetails.InsuranceName))
        carePlanDetailTO.SetInsuredNo(splitData.GetDetailData(rowCount, CarePlanTargetDetails.InsuredNo))
        carePlanDetailTO.SetUserName(splitData.GetDetailData(rowCount, CarePlanTargetDetails.UserName))
        carePlanDetailTO.SetServiceKindCode(splitData.GetDetailData(rowCount, CarePlanTargetDetails.ServiceKindCode))
        carePlanDetailTO.SetServiceOfficeNo(splitData.GetDetailData(rowCount, CarePlanTargetDetails.ServiceOfficeNo))
        carePlanDetailTO.SetServiceStartYM(splitData.GetDetailData(rowCount, CarePlanTargetDetails.ServiceStartYM))
        carePlanDetailTO.SetServiceEndYM(splitData.GetDetailData(rowCount, CarePlanTargetDetails.ServiceEndYM))
        Return carePlanDetailTO
    End Function

#End Region


    ''' <summary>
    ''' Closing the window runs the same exit path as the exit button: the observers are notified
    ''' and the form is disposed.
    ''' </summary>
    Private Sub ExaminationOutcomePrintControl_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        DoReturn()
    End Sub

    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.DropDownOpening
        ' The manual submenu items are set up again each time this menu drops down.
        SetSubItem(mnu_Manual)
    End Sub
End Class
