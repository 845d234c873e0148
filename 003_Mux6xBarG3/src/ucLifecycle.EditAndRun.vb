' Lets the user build and edit a tree-shaped lifecycle sequence and then watch it run. Each tree
' node mirrors one row of OwnerTest.NodeAr: the node's Name is the row's UniqueID, and the row's
' ParentUID names its parent, with "" meaning root level. Edits never change a node in place. A
' replacement is inserted under a temporary "_"-prefixed key, the children are moved onto it, the
' old node is removed and the replacement is renamed. StressRef is kept in the same order as the
' cmbModule entries. OwnerTest events switch the control between edit and run states, marshalling
' onto the UI thread first.
Option Strict Off
Option Explicit On

Imports System.Drawing.Font
Imports System.Math
Imports System.Diagnostics.Debug
Imports Quasi97.Globals_
Imports System.Data.OleDb
Imports System.Xml


Partial Public Class ucLifecycle
    Inherits System.Windows.Forms.UserControl
    Implements Quasi97.iQSTUserControl
#Region "Class/module level variables"

#End Region

#Region "Windows Form Designer generated code "

#End Region

#Region "Node Handling"
    ''' <summary>
    ''' Writes the edit controls into the NodeAr row whose UniqueID matches the selected node, then
    ''' rebuilds that node so its label and image follow the new values. It does nothing while
    ''' RefreshNodeInprogress is set, which UpdateAllGrids does while it refills and reselects
    ''' cmbModule.
    ''' </summary>
    Private Sub UpdateItem()
        Try
            If (tv.SelectedNode Is Nothing) Or (RefreshNodeInprogress) Then Exit Sub
            Dim CurKey As String = tv.SelectedNode.Name
            Dim lRow As Mux6xBarG3.clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(Rw As Mux6xBarG3.clsLifeCycle.NodeArE) Rw.UniqueID = CurKey)

            'Update or Add the item to the internal arraylist.
            lRow.LoopComment = txtComment.Text
            lRow.LoopOption = cmbOption.SelectedIndex
            lRow.Loopparameter = cmbParameter.Text
            lRow.LoopValue = txtValue.Text
            ' StressRef is indexed in step with cmbModule, and entry 0 is the blank "Test" choice.
            ' A SelectedIndex of -1 would raise an exception, which the Catch reports.
            lRow.lTestID = StressRef(cmbModule.SelectedIndex).TestID
            lRow.TestSetup = StressRef(cmbModule.SelectedIndex).testSetup
            lRow.Enabled = chkEnabled.Checked

            'Modify the Treeview now...this simply involves
            'modifying the units value of the currently
            'selected node.  We cannot use add since it
            'will create a duplicate key
            Dim nd As TreeNode = Lookup(tv, CurKey)

            Dim NewNode As TreeNode
            Dim ParCollection As TreeNodeCollection
            ' The replacement must be a sibling of the old node, so the parent's collection is
            ' used, or tv.Nodes at root level.
            If Lookup(tv, nd.Name).Parent Is Nothing Then
                ParCollection = tv.Nodes
            Else
                ParCollection = Lookup(tv, nd.Name).Parent.Nodes
            End If
            ' Inserting at the old node's index puts the replacement just before it. For example,
            ' old at 2 becomes new at 2 and old at 3, so once the old node is removed the new one
            ' sits at 2, as before.
            Dim desNodeInd As Short = Lookup(tv, nd.Name).Index

            ' A Run node with no test chosen gets image 5; every other node uses its loop option
            ' as the image index, so image order must match the option order.
            If lRow.LoopOption = clsLifeCycle.LoopOptions.lRun And lRow.lTestID = "" Then
                ' The "_" prefix keeps two nodes from sharing one Name while both exist.
                NewNode = ParCollection.Insert(desNodeInd, "_" & CurKey,
                                                OwnerTest.GenerateLabel(lRow), 5, 5)
            Else
                NewNode = ParCollection.Insert(desNodeInd, "_" & CurKey, OwnerTest.GenerateLabel(lRow), lRow.LoopOption, lRow.LoopOption)
            End If
            ShowNodeEnabled(NewNode, lRow.Enabled)

            'Copy all children to new node
            Call Me.CopyAllChildNodes(tv, nd.Name, NewNode.Name)

            'Remove children and current node
            RemoveNode(tv, CurKey)

            ' The prefix is stripped only after the old node is gone, so the node Name again
            ' equals the row's UniqueID.
            NewNode.Name = CurKey
            tv.SelectedNode = NewNode
        Catch ex As Exception
            ExceptionHandler("cmdUp_Click", ex, ErrModID)
        End Try
    End Sub

    Private Sub tv_NodeClick(ByVal eventSender As Object, ByVal eventArgs As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        RefreshNodeControls(eventArgs.Node.Name)
    End Sub

    ''' <summary>
    ''' Deletes the selected node's row and promotes its direct children one level. Each child row's
    ''' ParentUID becomes the removed node's parent, or "" at root level, and its tree node is
    ''' re-created as a sibling in front of the removed node, taking its own subtree along.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        Try

            Dim lNodeAr As List(Of clsLifeCycle.NodeArE) = OwnerTest.NodeAr
            Dim nd As TreeNode
            nd = tv.SelectedNode
            If nd Is Nothing Then Exit Sub
            Dim i As Short
            Dim AltUID As String

            i = 0
            ' i advances only when no row was removed, because RemoveAt shifts the later rows down
            ' into slot i. Count is read again on every pass.
            Do While i <= OwnerTest.NodeAr.Count - 1
                If lNodeAr(i).UniqueID = nd.Name Then
                    'Remove from internal arraylist
                    lNodeAr.RemoveAt(i)
                Else
                    ' Only direct children match here. Deeper descendants keep their ParentUID and
                    ' move with their parent's subtree.
                    If lNodeAr(i).ParentUID = nd.Name Then
                        'If the unique ID to be removed is referred to in any of the
                        'child nodes then change the reference so that it still
                        'resolves.
                        AltUID = lNodeAr(i).UniqueID
                        'Resolve the reference to the ParentUID

                        If nd.Parent Is Nothing Then
                            lNodeAr(i).ParentUID = ""
                        Else
                            lNodeAr(i).ParentUID = nd.Parent.Name
                        End If

                        'Create a new node
                        Dim NewNode As TreeNode
                        Dim ParCollection As TreeNodeCollection
                        If Lookup(tv, nd.Name).Parent Is Nothing Then
                            ParCollection = tv.Nodes
                        Else
                            ParCollection = Lookup(tv, nd.Name).Parent.Nodes
                        End If

                        Dim nd1 As TreeNode = Lookup(tv, AltUID)
                        ' Each promoted child goes in at the removed node's current index, which
                        ' pushes that node one place later. Children A and B of a node at index 1
                        ' end up as A at 1, B at 2 and the node at 3, so their order is kept.
                        NewNode = ParCollection.Insert(Lookup(tv, nd.Name).Index, "_" & AltUID, nd1.Text, nd1.ImageIndex, nd1.SelectedImageIndex)
                        ' The re-created node keeps the original's text, images and colour, so the
                        ' enabled display survives the move.
                        NewNode.ForeColor = Lookup(tv, AltUID).ForeColor

                        'Copy all children nodes
                        Call Me.CopyAllChildNodes(tv, AltUID, "_" & AltUID)

                        'delete old one
                        RemoveNode(tv, AltUID)
                        ' Restores the plain key once the original has been removed, keeping the
                        ' tree key equal to the row's UniqueID.
                        Lookup(tv, "_" & AltUID).Name = AltUID

                    End If
                    'The test did not match, and we do not also need to alter
                    'the parenUID
                    i = i + 1
                End If
            Loop
            'remove from treeview
            RemoveNode(tv, nd.Name)
            UpdateSortIndex(tv.Nodes)

            Call RefreshNodeControls("")
            lNodeAr = Nothing
        Catch ex As System.Exception
            ExceptionHandler("cmdRemove_Click", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a row built from the current edit controls. When a node is selected, the new node goes
    ''' directly after it at the same level; otherwise it is appended at root level.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim lNodeAr As List(Of clsLifeCycle.NodeArE) = OwnerTest.NodeAr
            Dim nd As TreeNode

            'Create a new row in the Array for the structure being added
            Dim lRow As New clsLifeCycle.NodeArE
            ' The row object is added first and filled in afterwards, so the list holds the same
            ' row that receives the values below.
            lNodeAr.Add(lRow)
            Dim Index As Short = lNodeAr.Count - 1

            'Update the fields in the new row.  There is no need to change
            'the UniqueID or the parentUID, because this is a newly added
            'node there should be no references to this item.
            'Dont do any checking on the input values, if it is wrong it will show as
            'blank when the user reselects some other node, and they shouldnt use it anyway
            lRow.LoopComment = txtComment.Text
            lRow.LoopOption = cmbOption.SelectedIndex
            lRow.Loopparameter = cmbParameter.Text
            lRow.LoopValue = txtValue.Text
            lRow.lTestID = StressRef(cmbModule.SelectedIndex).TestID
            lRow.TestSetup = StressRef(cmbModule.SelectedIndex).testSetup
            lRow.Enabled = chkEnabled.Checked

            'Need to determine if the insert row is a peer child or root
            nd = tv.SelectedNode

            If nd IsNot Nothing Then
                'The node addition always adds a new node to 
                'the tree that is a peer of the currently selected node.
                'We therefore need to obtain a collection of 
                'siblings to add the node to.
                If nd.Parent IsNot Nothing Then
                    lRow.ParentUID = nd.Parent.Name
                Else
                    lRow.ParentUID = ""
                End If
                ' NextKey supplies the UniqueID, which is also used as the tree node's key.
                lRow.UniqueID = OwnerTest.NextKey

                Dim NodeCollection As TreeNodeCollection
                If Lookup(tv, nd.Name).Parent Is Nothing Then
                    NodeCollection = tv.Nodes
                Else
                    NodeCollection = Lookup(tv, nd.Name).Parent.Nodes
                End If

                If lRow.LoopOption = clsLifeCycle.LoopOptions.lRun And lRow.lTestID = "" Then
                    ' Index + 1 places the new node immediately after the selected sibling.
                    nd = NodeCollection.Insert(Lookup(tv, nd.Name).Index + 1, lRow.UniqueID, OwnerTest.GenerateLabel(lRow), 5, 5)
                Else
                    nd = NodeCollection.Insert(Lookup(tv, nd.Name).Index + 1, lRow.UniqueID, OwnerTest.GenerateLabel(lRow), lRow.LoopOption, lRow.LoopOption)
                End If
                ShowNodeEnabled(nd, lRow.Enabled)
                tv.SelectedNode = nd
                Call RefreshNodeControls(nd.Name)
            Else
                'Creation of a root level node
                lRow.ParentUID = ""
                lRow.UniqueID = OwnerTest.NextKey

                Dim NewNode As TreeNode
                If lRow.LoopOption = clsLifeCycle.LoopOptions.lRun And lRow.lTestID = "" Then
                    ' With nothing selected, the new root node is appended after all existing
                    ' roots.
                    NewNode = tv.Nodes.Add(lRow.UniqueID, OwnerTest.GenerateLabel(lRow), 5, 5)
                Else
                    NewNode = tv.Nodes.Add(lRow.UniqueID, OwnerTest.GenerateLabel(lRow), lRow.LoopOption, lRow.LoopOption)
                End If
                tv.SelectedNode = NewNode
                ShowNodeEnabled(NewNode, lRow.Enabled)
                Call RefreshNodeControls(NewNode.Name)
            End If
            'Need to call update since the image index is associated
            'with the loop option
            UpdateSortIndex(tv.Nodes)

        Catch ex As System.Exception
            ExceptionHandler("cmdAdd_Click", ex, ErrModID)
        End Try
    End Sub
#End Region

#Region "Control Specifics"

    ''' <summary>
    ''' Setting a new wait time restarts LocTimerVal, so the countdown in the tick handler is
    ''' measured from that moment.
    ''' </summary>
    Public Property currentwaittimeS() As Single
        Get
            currentwaittimeS = mvarCurrentWaitTime
        End Get
        Set(ByVal valueS As Single)
            LocTimerVal.Reset()
            mvarCurrentWaitTime = valueS
        End Set
    End Property


    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrUpdateETA.Tick
        Try
            ' A zero wait time means no countdown is known, so the elapsed label is left
            ' unchanged.
            If mvarCurrentWaitTime = 0 Then
                lblNextTestIn.Text = "Unknown"
            Else
                ' Elapsed is the stored LocalElapsedTime plus the seconds on LocTimerVal; pending
                ' is the wait time minus those same seconds.
                Dim LocElapsed As Single = (LocalElapsedTime) + LocTimerVal.ElapsedTimems() / 1000
                Dim LocPending As Single = (currentwaittimeS) - LocTimerVal.ElapsedTimems() / 1000
                ' Formats as h:m:s without zero padding. For 3725.4 s: 3725 \ 3600 = 1, 125 \ 60 =
                ' 2 and 5 remain, giving "1:2:5". A negative pending value gives negative fields.
                Me._lblElapsedTime_1.Text = CInt(LocElapsed) \ 3600 & ":" & CShort(LocElapsed Mod 3600) \ 60 & ":" & CInt(CShort(LocElapsed Mod 60))
                Me.lblNextTestIn.Text = CInt(LocPending) \ 3600 & ":" & CShort(LocPending Mod 3600) \ 60 & ":" & CInt(CShort(LocPending Mod 60))
            End If

            Dim dummydate As Date
            Call ShowETA(dummydate)
        Catch ex As System.Exception
            ExceptionHandler("Timer1_Timer", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' Shows ApproximateCompletion as the long date followed by the long time in brackets.
    ''' </summary>
    Private Sub ShowETA(ByRef AppDate As DateTime)
        Try
            lblETA.Text = ApproximateCompletion.ToString("D") & " [" & ApproximateCompletion.ToString("T") & "]"
        Catch ex As Exception
            ExceptionHandler("ShowETA", ex, ErrModID)
        End Try
    End Sub
#End Region

#Region "Public Routines"
    ''' <summary>
    ''' Rebuilds the test choices of the grid's colTest column and the module list whenever
    ''' OwnerTest raises TestsUpdated.
    ''' </summary>
    Public Sub UpdateAllGrids() Handles OwnerTest.TestsUpdated
        Try
            RefreshNodeInprogress = True
            Dim dt1 As DataTable = New DataTable()
            dt1.Columns.Add("V")
            dt1.Columns.Add("D")
            ' The leading blank row lets a grid cell hold no test.
            dt1.Rows.Add("", "")
            FillTestItems(dt1)

            colTest.ValueMember = "V"
            colTest.DisplayMember = "D"
            colTest.DataSource = dt1

            cmbModule.Items.Clear()
            ' StressRef and cmbModule are cleared and refilled together, so index n in one always
            ' matches index n in the other. Entry 0 is the blank TestAndSetup("", 1) behind
            ' "Test".
            StressRef.Clear()
            cmbModule.Items.Add("Test")
            StressRef.Add(New TestAndSetup("", 1))
            For Each tshell As Quasi97.TestShell In qst.QuasiParameters.TestListLegacy.Values
                ' Only tests whose TestPtr implements iStressModule are offered as modules.
                If (tshell.TestPtr IsNot Nothing) AndAlso (TypeOf tshell.TestPtr Is iStressModule) Then
                    StressRef.Add(New TestAndSetup(tshell.TestID, tshell.Setup))
                    cmbModule.Items.Add(tshell.TestID & "." & tshell.UserName)
                End If
            Next

            cmbModule.SelectedIndex = 0

            ' An exception before this point leaves the flag set, and UpdateItem keeps returning
            ' early.
            RefreshNodeInprogress = False

        Catch ex As System.Exception
            ExceptionHandler("UpdateAllGrids", ex, ErrModID)
        End Try
    End Sub
#End Region


#Region "Form Specifics"
#End Region

#Region "Control specifics"
    ''' <summary>
    ''' Setup order matters here. Parameters are restored before BuildTree so the tree comes from
    ''' the restored NodeAr, and UpdateAllGrids fills cmbModule and StressRef before any node is
    ''' edited.
    ''' </summary>
    Private Sub frmLifeStress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If OwnerTest Is Nothing Then Exit Sub
        Try
            boldFont = New Font(tv.Font, FontStyle.Bold)
            ' DoubleBuffered is a protected Control property, so it can only be set through
            ' reflection with NonPublic binding.
            tv.GetType().GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).SetValue(tv, True, Nothing)
            tv.BorderStyle = BorderStyle.FixedSingle

            Dim dummydate As Date
            Call ShowETA(dummydate)

            OwnerTest.RestoreParameters()
            Call OwnerTest.BuildTree(tv.Nodes, OwnerTest.NodeAr)
            Call UpdateAllGrids()
            cmbOption.SelectedIndex = 0

            Call PlotInitialize()

            ' The status column offers every value of the ResultStats enumeration.
            colStat.DataSource = [Enum].GetValues(GetType(Quasi97.Result.ResultStats))

            EnhGrid = New Quasi97.clsGridCopyPaste(tdbTests)

            ' Binds the test grid to OwnerTest.TestsAr, so grid row indexes follow that list.
            TestsArEBindingSource.DataSource = OwnerTest.TestsAr


        Catch ex As Exception
            ExceptionHandler("Form_Load", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' Configures the chart with one subset for each test flagged Plot, each drawn on its own
    ''' stacked Y axis of equal height.
    ''' </summary>
    Public Sub PlotInitialize()
        Try
            With Me.grfdata
                .PeConfigure.PrepareImages = True
                .PeString.MainTitle = "HGA Lifecycle"
                .PeString.SubTitle = ""
                .PeString.XAxisLabel = "Time (s)"
                .PePlot.Method = 0

                .PeGrid.Configure.ManualScaleControlX = Gigasoft.ProEssentials.Enums.ManualScaleControl.None
                .PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.None
                .PeGrid.Configure.XAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal

                .PeUserInterface.Allow.Zooming = Gigasoft.ProEssentials.Enums.AllowZooming.HorzAndVert
                .PeGrid.Configure.AutoMinMaxPadding = 1
                .PeUserInterface.Cursor.PromptTracking = True
                .PeUserInterface.Cursor.PromptStyle = Gigasoft.ProEssentials.Enums.CursorPromptStyle.XYValues
                .PeData.SubsetByPoint = False
                .PeData.NullDataValue = ChartNullY
                .PeData.NullDataValueX = -1
                .PeData.ScaleForXData = 0
                .PeData.ScaleForYData = 0

                .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick

                ' The subset count covers every plotted test, but the loop below configures at
                ' most the first four. With six plotted tests, four get colours, labels and axes.
                Dim ValToPlot As Short = (From t In OwnerTest.TestsAr Where t.Plot).Count
                .PeData.Subsets = ValToPlot
                ValToPlot = 0

                'setting subset data (do only once)
                Dim pp As Short = 0
                While (pp <= OwnerTest.TestsAr.Count - 1) And (ValToPlot < 4)
                    Dim PlotTest = OwnerTest.TestsAr(pp)
                    If PlotTest.Plot Then
                        ' VividColors is read only at indexes 0 to 3 because of the four-subset
                        ' cap.
                        .PeColor.SubsetColors(ValToPlot) = VividColors(ValToPlot)
                        .PePlot.SubsetLineTypes(ValToPlot) = Gigasoft.ProEssentials.Enums.LineType.ThinSolid
                        .PeString.SubsetLabels(ValToPlot) = PlotTest.Result
                        ValToPlot = ValToPlot + 1
                    End If
                    pp = pp + 1
                End While

                'setting axes proportions
                For pp = 0 To ValToPlot - 1
                    .PeGrid.MultiAxesSubsets(pp) = 1
                    .PeGrid.MultiAxesProportions(pp) = 1 / ValToPlot
                    ' The per-axis settings that follow apply to whichever axis is set as
                    ' WorkingAxis, so it is set to each axis in turn and reset to 0 afterwards.
                    .PeGrid.WorkingAxis = pp
                    .PePlot.Method = 0 'skip color mapping
                    .PeString.YAxisLabel = .PeString.SubsetLabels(pp)
                    .PeGrid.Option.ShowYAxis = Gigasoft.ProEssentials.Enums.ShowAxis.All
                Next
                .PeGrid.WorkingAxis = 0
                .PeFunction.ReinitializeResetImage()
                .Invalidate()
            End With

            NumberOfSubsetsChanged = False

        Catch ex As System.Exception
            ExceptionHandler("PlotInitialize", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the head labels only when hd lies between 0 and the selection table's upper bound;
    ''' otherwise they keep their old text.
    ''' </summary>
    Public Sub ShowHeadUnderTest(ByRef hd As Short)
        Try
            Dim ar As Quasi97.clsXarrayShell = qst.OptionsParameters.hdSelect
            If hd >= 0 And hd <= ar.Upperbound(1) Then
                Me._lblHeadNum_0.Text = qst.OptionsParameters.hdSelect.Value(hd, HDSEnum.HDLabel)
                Me._lblHeadNum_1.Text = qst.SystemParameters.PartID
            End If
            ar = Nothing
        Catch ex As Exception
            ExceptionHandler("ShowHeadUnderTest", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' Passing False locks the test grid and the add and remove buttons while a run is in progress.
    ''' </summary>
    Public Sub EnableGeneralSetup(Optional ByRef DoEnable As Boolean = True)
        Try
            Me.tdbTests.ReadOnly = Not DoEnable
            Me.cmdAdd.Enabled = DoEnable
            Me.cmdRemove.Enabled = DoEnable
        Catch ex As Exception
            ExceptionHandler("EnableGeneralSetup", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' The event may arrive off the UI thread, so the call re-enters through Invoke. Every row's
    ''' node is relabelled for run or edit display, rows with no node are skipped, and each node's
    ''' font is reset to the tree's font.
    ''' </summary>
    Private Sub ShowTreeSpecial(showForRun As Boolean) Handles OwnerTest.ShowTreeSpecial
        If Me.InvokeRequired Then
            Me.Invoke(New dShowTreeSpecial(AddressOf ShowTreeSpecial), showForRun)
            Exit Sub
        End If

        Dim uid As String
        Dim p As Short
        For p = 0 To OwnerTest.NodeAr.Count - 1
            uid = OwnerTest.NodeAr(p).UniqueID
            Dim nd As TreeNode = Lookup(tv, uid)
            If nd IsNot Nothing Then
                nd.Text = OwnerTest.GenerateLabel(OwnerTest.NodeAr(p), showForRun)
                nd.NodeFont = tv.Font
            End If
        Next p
    End Sub

    ''' <summary>
    ''' Reverses the locks set in OwnerTest_StartingTest and stops the ETA timer.
    ''' </summary>
    Private Sub StoppingTest() Handles OwnerTest.stoppingTest
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf StoppingTest))
            Exit Sub
        End If
        Me.tabCtrlParams.Enabled = True
        Me.EnableGeneralSetup(True)

        Me.tmrUpdateETA.Enabled = False

        Call EnableQSTControls(True)
    End Sub

    ''' <summary>
    ''' Clicking the comment box commits the currently shown values to the selected node.
    ''' </summary>
    Private Sub txtComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Click
        Call UpdateItem()
    End Sub

    Private Sub txtStartingTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartingTime.Leave
        Dim NewStartingTime As Single
        ' Unparsable text leaves StartingTime unchanged, and the box is then rewritten from the
        ' stored value, so "abc" reverts to the previous number.
        If Single.TryParse(txtStartingTime.Text, NewStartingTime) Then OwnerTest.StartingTime = NewStartingTime
        txtStartingTime.Text = OwnerTest.StartingTime
    End Sub

    Private Sub txtValue_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtValue.Leave
        Call UpdateItem()
    End Sub

    ''' <summary>
    ''' Any pending grid edit is committed before StoreParameters so that it gets saved. Setting
    ''' OwnerTest to Nothing also detaches the WithEvents handlers.
    ''' </summary>
    Private Sub frmLifeStress_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        tmrUpdateETA.Enabled = False
        If OwnerTest IsNot Nothing Then
            tdbTests.EndEdit()
            OwnerTest.StoreParameters()
            OwnerTest.ClearResults(False)
            OwnerTest = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Moves each child of the source node under the target node, recursing into grandchildren. A
    ''' copy is added under a "_" key, the source is removed and the prefix is stripped, so a child
    ''' named "K3" becomes "_K3" and then "K3" again.
    ''' </summary>
    Public Sub CopyAllChildNodes(ByRef tvC As TreeView, ByRef sourcekey As String, ByRef targetKey As String)
        Try
            Dim srcNode As TreeNode = Lookup(tvC, sourcekey).FirstNode

            While Not srcNode Is Nothing
                Dim TarNode As TreeNode = Lookup(tvC, Lookup(tvC, targetKey).Name).Nodes.Add("_" & srcNode.Name, srcNode.Text, srcNode.ImageIndex, srcNode.SelectedImageIndex)
                TarNode.Checked = srcNode.Checked

                TarNode.EnsureVisible()
                Dim srcnodename As String
                ' Grandchildren are moved while the source subtree still exists, before the source
                ' child is removed.
                If srcNode.GetNodeCount(False) > 0 Then
                    Call CopyAllChildNodes(tvC, srcNode.Name, TarNode.Name)
                End If
                If Not srcNode.NextNode Is Nothing Then
                    ' The next sibling's name is saved before removal, and the sibling is then
                    ' found again by searching all levels. The first match is used.
                    srcnodename = srcNode.NextNode.Name
                    tvC.Nodes.RemoveByKey(srcNode.Name)
                    TarNode.Name = TarNode.Name.Substring(1, Len(TarNode.Name) - 1)
                    srcNode = tvC.Nodes.Find(srcnodename, True)(0)
                Else
                    tvC.Nodes.RemoveByKey(srcNode.Name)
                    TarNode.Name = TarNode.Name.Substring(1, Len(TarNode.Name) - 1)
                    srcNode = Nothing
                End If
            End While
        Catch ex As System.Exception
            ExceptionHandler("CopyAllChildNodes", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' Tab 2, the one OwnerTest_StartingTest switches to, shows the tree greyed. Any other tab
    ''' clears the node edit controls and restores the normal background.
    ''' </summary>
    Private Sub tabCtrlParams_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabCtrlParams.SelectedIndexChanged
        If tabCtrlParams.SelectedIndex = 2 Then
            tv.BackColor = SystemColors.Control
        Else
            Call RefreshNodeControls("")
            tv.BackColor = SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' Commits any cell being edited when focus moves to the parameter panel.
    ''' </summary>
    Private Sub pnlTestParams_GotFocus(sender As Object, e As EventArgs) Handles pnlTestParams.GotFocus
        tdbTests.EndEdit()
    End Sub

    ''' <summary>
    ''' Before a run, closes any open connection and prepares a new ACE OLE DB connection to
    ''' lifecycle_data.accdb under appDataPath; the connection is not opened here. It then rebuilds
    ''' the chart, switches to tab 2 and locks editing until StoppingTest.
    ''' </summary>
    Private Sub OwnerTest_StartingTest() Handles OwnerTest.StartingTest
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf OwnerTest_StartingTest))
            Exit Sub
        End If


        If (DataPTR IsNot Nothing) AndAlso (DataPTR.State <> ConnectionState.Closed) Then DataPTR.Close()

        Try
            Dim ConnStrBuilder As New OleDbConnectionStringBuilder
            DataPTR = New OleDbConnection
            ConnStrBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
            ConnStrBuilder.DataSource = appDataPath & "\lifecycle_data.accdb"
            DataPTR.ConnectionString = ConnStrBuilder.ConnectionString
        Catch ex As Exception
            ExceptionHandler("PrepareDataColumns-ConnecttoDB", ex, ErrModID)
        End Try

        Call PlotInitialize()
        Me.tabCtrlParams.SelectedIndex = 2
        Me.tabCtrlParams.Enabled = False
        Me.EnableGeneralSetup(False)
        Me.tmrUpdateETA.Enabled = True
    End Sub

    Private Sub myactivate()
        UpdateAllGrids()
    End Sub

    ''' <summary>
    ''' Handling the event suppresses the grid's default error dialog, with Cancel set to True.
    ''' </summary>
    Private Sub tdbTests_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles tdbTests.DataError
        e.Cancel = True
    End Sub


    ''' <summary>
    ''' Fills the combo editor with the result names for the test in the current row. This relies on
    ''' the grid row index matching the row's position in TestsAr.
    ''' </summary>
    Private Sub tdbTests_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles tdbTests.EditingControlShowing
        If tdbTests.CurrentCell Is Nothing Then Exit Sub

        If TypeOf e.Control Is Quasi97.dgvEditControl Then
            Dim ar() As String = FillResultItems(OwnerTest.TestsAr(tdbTests.CurrentRow.Index).TestKey)
            Dim t As ComboBox = CType(e.Control, Quasi97.dgvEditControl)
            t.Items.Clear()
            t.Items.AddRange(ar)
        End If
    End Sub
#End Region

End Class
