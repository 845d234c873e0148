' Edits a lifecycle tree held in OwnerTest.NodeAr and mirrored in the tree view tv, where each
' tree node's Name is the UniqueID of its list element. Events raised by OwnerTest on other
' threads are re-invoked on the UI thread before they touch any control. Selecting a node loads
' its element into the editor controls through RefreshNodeControls, and edits to those controls
' call UpdateItem. The move buttons rebuild the moved node under a temporary "_"-prefixed name,
' copy its children across, remove the original and restore the name, then bring SortIndex and
' ParentUID in NodeAr into line with the tree.
Imports Quasi97.GeneralModule
Imports Quasi97.QSTEnums
Imports Quasi97.Calcs
Partial Public Class ucLifecycle
    Inherits System.Windows.Forms.UserControl
    Implements Quasi97.iQSTUserControl

#Region "Component Handling"
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to this object's events; its NodeAr
    ''' list is the data the tree displays.
    ''' </summary>
    Public WithEvents OwnerTest As clsLifeCycle
#End Region

    ''' <summary>
    ''' Relabels the reported node and colours it: Highlight for TriState.True, the tree's own
    ''' background for False, and no colour change for UseDefault. Its direct children then have
    ''' CurrentIDX and CurrentVal reset and their labels regenerated.
    ''' </summary>
    Private Sub OwnerTest_NodeUpdated(ByVal uID As String, ByVal newLabel As String, ByVal nodeactive As Microsoft.VisualBasic.TriState) Handles OwnerTest.NodeUpdated
        'Note this gets called from a different thread and therefore has to be invoked

        If Me.InvokeRequired Then
            ' Re-enters this handler on the UI thread with the same arguments; Invoke blocks the
            ' raising thread until the handler returns.
            Me.Invoke(New dNodeUpdated(AddressOf OwnerTest_NodeUpdated), uID, newLabel, nodeactive)
            Exit Sub
        End If
        tv.SuspendLayout()
        Dim uNode As TreeNode = Lookup(tv, uID)
        uNode.Text = newLabel
        Select Case nodeactive
            Case Microsoft.VisualBasic.TriState.True
                uNode.BackColor = SystemColors.Highlight
            Case Microsoft.VisualBasic.TriState.False
                uNode.BackColor = tv.BackColor
        End Select
        uNode.EnsureVisible()

        Dim N As Short
        ' The tree node and the list element share the same UniqueID, so this index is the element
        ' behind the node just relabelled.
        N = OwnerTest.NodeAr.FindIndex(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = uID))
        If clsLifeCycle.NodeArE.xdbChildren(OwnerTest.NodeAr, N) > 0 Then
            Dim C As Short
            C = clsLifeCycle.NodeArE.xdbFirstChild(OwnerTest.NodeAr, N)
            ' The child walk ends when xdbFirstChild or xdbNext returns a negative index.
            Do While C >= 0
                With OwnerTest.NodeAr(C)
                    .CurrentIDX = 0
                    .CurrentVal = ""
                    Lookup(tv, .UniqueID).Text = OwnerTest.GenerateLabel(OwnerTest.NodeAr(C), True)
                End With
                C = clsLifeCycle.NodeArE.xdbNext(OwnerTest.NodeAr, C)
            Loop
        End If
        tv.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Copies timing values into this control's fields. A negative number or Date.MinValue means no
    ''' new value, so the previous one is kept. For example, Elapsed = -1 with CurWaitTimeS = 30
    ''' updates only currentwaittimeS.
    ''' </summary>
    Private Sub Ownertest_TimeSynch(ByVal Elapsed As Single, ByVal CurWaitTimeS As Single, approxComplete As Date) Handles OwnerTest.TimerSynch
        If Me.InvokeRequired Then
            Me.Invoke(New DTimeSynch(AddressOf Ownertest_TimeSynch), Elapsed, CurWaitTimeS, approxComplete)
            Exit Sub
        End If
        If Elapsed >= 0 Then
            LocalElapsedTime = Elapsed
        End If
        If CurWaitTimeS >= 0 Then
            currentwaittimeS = CurWaitTimeS
        End If
        If Not approxComplete = Date.MinValue Then ApproximateCompletion = approxComplete
    End Sub

    Private Sub OwnerTest_HeadChanged() Handles OwnerTest.HeadChanged
        'Note this gets called from a different thread and therefore has to be invoked
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf OwnerTest_HeadChanged))
            Exit Sub
        End If
        ' The first label shows the HDLabel entry of hdSelect for the current head, and the second
        ' shows the part ID.
        _lblHeadNum_0.Text = qst.OptionsParameters.hdSelect.Value(qst.QuasiParameters.CurrentHead, HDSEnum.HDLabel)
        _lblHeadNum_1.Text = qst.SystemParameters.PartID
    End Sub

    ''' <summary>
    ''' Loads the element named by Content, or by the selected node when Content is empty, into the
    ''' editor controls. Setting those controls fires their change handlers, which call UpdateItem
    ''' and, through cmbOption, this method again. RefreshNodeInprogress makes that nested call
    ''' return at once.
    ''' </summary>
    Private Sub RefreshNodeControls(Optional ByVal Content As String = "")
        If RefreshNodeInprogress Then Exit Sub
        Try
            RefreshNodeInprogress = True
            If Content = "" AndAlso tv.SelectedNode IsNot Nothing Then Content = tv.SelectedNode.Name
            If Not Content = "" Then
                Dim El As clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(ElFind As clsLifeCycle.NodeArE) (ElFind.UniqueID = Content))
                If Not El Is Nothing Then
                    ' LoopOption is used directly as the combo index, so the order of the combo
                    ' items must match the LoopOptions values.
                    cmbOption.SelectedIndex = El.LoopOption
                    If El.lTestID = "" Then
                        cmbModule.SelectedIndex = 0
                    Else
                        Dim i As Short
                        ' cmbModule items and StressRef entries are matched by position, and both
                        ' TestID and testSetup must be equal. If no entry matches, the previous
                        ' module selection stays.
                        For i = 0 To cmbModule.Items.Count - 1
                            If StressRef(i).TestID = El.lTestID And StressRef(i).testSetup = El.TestSetup Then
                                cmbModule.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    End If
                    cmbParameter.Text = El.Loopparameter
                    txtValue.Text = El.LoopValue
                    txtComment.Text = El.LoopComment
                    chkEnabled.Checked = El.Enabled
                End If
            End If
            ' The module and parameter combos are enabled only when the option index is above 0.
            cmbModule.Enabled = cmbOption.SelectedIndex > 0
            cmbParameter.Enabled = cmbOption.SelectedIndex > 0

        Catch ex As Exception
            ExceptionHandler("RefreshNodeControls", ex, ErrModID)
        Finally
            ' Runs even after an exception, so the guard never stays set.
            RefreshNodeInprogress = False
        End Try
    End Sub

    Private Sub chkEnabled_checkedchanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnabled.CheckedChanged

        UpdateItem()

    End Sub

    Private Sub cmbModule_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbModule.SelectedIndexChanged

        ' Rebuilds the parameter list in this order: a blank entry, then "CoolDownTime" when the
        ' chosen StressRef entry has an empty TestID, then every parameter the test marks as
        ' Sweep.
        cmbParameter.Items.Clear()
        cmbParameter.Items.Add("")

        ' An out-of-range index, such as -1 with nothing selected, throws here and the exception
        ' is ignored.
        Try
            If StressRef(cmbModule.SelectedIndex).TestID = "" Then
                cmbParameter.Items.Add("CoolDownTime")
            End If
        Catch ex As Exception
        End Try

        ' With no module selected (index -1) there is no test whose parameters could be offered.
        If cmbModule.SelectedIndex < 0 Then Exit Sub
        ' The Exit Sub on a Nothing result is inside the Try, so the Finally still calls
        ' UpdateItem.
        Dim tests As Quasi97.TestShell = qst.QuasiParameters.TestObj(StressRef(cmbModule.SelectedIndex).TestID, StressRef(cmbModule.SelectedIndex).testSetup)
        Try
            If tests Is Nothing Then Exit Sub
            ' DirectCast throws if TestPtr is not a clsQSTTestNET, and the Catch reports it.
            With DirectCast(tests.TestPtr, Quasi97.clsQSTTestNET)
                Dim i As Short
                For i = 0 To .colParameters.Count - 1
                    If .colParameters(i).Sweep Then
                        cmbParameter.Items.Add(.colParameters(i).Parameter)
                    End If
                Next
            End With

        Catch ex As Exception
            ExceptionHandler("cmbModule_Click", ex, ErrModID)
        Finally
            UpdateItem()
        End Try

    End Sub

    ''' <summary>
    ''' The label tells the user the format of the value for each option; Sweep and Discrete values
    ''' are separated by semicolons. UpdateItem stores the change first, then RefreshNodeControls
    ''' reloads the controls and their enabled states.
    ''' </summary>
    Private Sub cmbOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOption.SelectedIndexChanged

        Select Case cmbOption.SelectedIndex
            Case clsLifeCycle.LoopOptions.lRun, clsLifeCycle.LoopOptions.lUpdate
                lblLoopValue.Text = "Value"
            Case clsLifeCycle.LoopOptions.lRepeat
                lblLoopValue.Text = "Iterations"
            Case clsLifeCycle.LoopOptions.lSweep
                lblLoopValue.Text = "From; To; Inc;"
            Case clsLifeCycle.LoopOptions.lDiscrete
                lblLoopValue.Text = "A; B; C; D; ..."

        End Select
        UpdateItem()
        RefreshNodeControls()
    End Sub

    Private Sub cmbParameter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbParameter.SelectedIndexChanged

        UpdateItem()

    End Sub

    ''' <summary>
    ''' Moves the selected node below its next sibling and swaps the two elements' SortIndex values.
    ''' The last sibling does not move.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDown.Click

        Try
            Dim selID As String = tv.SelectedNode.Name
            Dim elSelf As clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = selID))
            If elSelf Is Nothing Then Exit Sub
            If Not tv.SelectedNode.NextNode Is Nothing Then
                'move down
                Dim srcID As String = elSelf.UniqueID
                Dim nextID As String = tv.SelectedNode.NextNode.Name
                Dim elnext As clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = nextID))
                Dim SrcSort As Short
                SrcSort = elnext.SortIndex
                elnext.SortIndex = elSelf.SortIndex
                elSelf.SortIndex = SrcSort
                Dim newSrc As TreeNode

                newSrc = Lookup(tv, srcID)

                ' Inserts the copy one place after the next sibling, in the same collection (the
                ' root when there is no parent). The "_" prefix keeps Lookup(srcID) on the
                ' original while its children are copied. Example: selected node at 2 and next at
                ' 3; the copy goes in at 4, the original is removed, and the copy ends at 3.
                newSrc = (If(Lookup(tv, elnext.UniqueID).Parent Is Nothing, tv.Nodes, Lookup(tv, elnext.UniqueID).Parent.Nodes)).Insert(Lookup(tv, elnext.UniqueID).Index + 1, "_" & newSrc.Name, newSrc.Text, newSrc.ImageIndex, newSrc.SelectedImageIndex)
                ShowNodeEnabled(newSrc, elSelf.Enabled)
                CopyAllChildNodes(tv, srcID, newSrc.Name)
                RemoveNode(tv, srcID)
                ' Once the original is gone, the copy takes the real ID, so the tree and NodeAr
                ' match again.
                Lookup(tv, "_" & srcID).Name = srcID
                tv.SelectedNode = newSrc
                RefreshNodeControls(newSrc.Name)

            End If
        Catch ex As Exception
            ExceptionHandler("cmdDown_Click", ex, ErrModID)
        End Try
    End Sub

    ''' <summary>
    ''' Outdents the selected node: it is re-inserted right after its parent, in the parent's own
    ''' collection, and takes the parent's ParentUID. A top-level node does not move.
    ''' </summary>
    Private Sub cmdLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLeft.Click

        Dim elParent As clsLifeCycle.NodeArE
        Dim srcID As String
        Try

            Dim selID As String = tv.SelectedNode.Name
            Dim elSelf As clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = selID))
            srcID = elSelf.UniqueID

            'add the node back
            If Not tv.SelectedNode.Parent Is Nothing Then

                Dim parentID As String = tv.SelectedNode.Parent.Name
                Dim elDest As clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = parentID))
                Dim oldNode As TreeNode

                oldNode = Lookup(tv, srcID)
                Dim newNode As TreeNode

                ' The temporary "_" name keeps the copy apart from the original until RemoveNode
                ' has run.
                newNode = (If(Lookup(tv, elDest.UniqueID).Parent Is Nothing, tv.Nodes, Lookup(tv, elDest.UniqueID).Parent.Nodes)).Insert(Lookup(tv, elDest.UniqueID).Index + 1, "_" & oldNode.Name, oldNode.Text, oldNode.ImageIndex, oldNode.SelectedImageIndex)

                ShowNodeEnabled(newNode, elSelf.Enabled)
                CopyAllChildNodes(tv, oldNode.Name, newNode.Name)
                RemoveNode(tv, srcID)
                newNode.Name = srcID
                newNode.EnsureVisible()
                tv.SelectedNode = newNode
                RefreshNodeControls(newNode.Name)


                'update
                If Not elSelf.ParentUID = "" Then
                    ' The new parent is the old parent's parent, which is an empty string when the
                    ' old parent was at the top level.
                    elParent = OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = elSelf.ParentUID))
                    elSelf.ParentUID = elParent.ParentUID

                Else
                    elSelf.ParentUID = ""

                End If
                ' The tree now holds the new order, so every SortIndex is renumbered from it.
                UpdateSortIndex(tv.Nodes)

            End If
        Catch ex As Exception
            ExceptionHandler("cmdLeft_click", ex, ErrModID)

        End Try

    End Sub

    ''' <summary>
    ''' Sets each element's SortIndex to its position among its siblings, recursing into children so
    ''' that numbering restarts at 0 in each child list. Example: root nodes A and B, with B holding
    ''' C and D, give A=0, B=1, C=0, D=1. Tree nodes with no matching element are skipped.
    ''' </summary>
    Private Sub UpdateSortIndex(ByVal Nodes As System.Windows.Forms.TreeNodeCollection)
        Dim I As Integer
        If Nodes.Count = 0 Then Exit Sub
        For I = 0 To Nodes.Count - 1
            With Nodes(I)
                Dim nodeName As String = .Name
                Dim El As clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(ElFind As clsLifeCycle.NodeArE) (ElFind.UniqueID = nodeName))
                If Not El Is Nothing Then El.SortIndex = I
                If .Nodes.Count > 0 Then UpdateSortIndex(.Nodes)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Indents the selected node under the nearest previous sibling whose LoopOption is not lRun.
    ''' The node becomes that sibling's last child, or its first child if it has none. If no
    ''' previous sibling qualifies, nothing moves.
    ''' </summary>
    Private Sub cmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRight.Click

        Dim Source As String
        Dim Element As clsLifeCycle.NodeArE
        Try

            Source = (tv.SelectedNode.Name)
            Element = OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = Source))
            Dim destNode As TreeNode = tv.SelectedNode.PrevNode
            'find pred not loop child
            Do Until destNode Is Nothing
                Dim dest As String = destNode.Name
                If OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = dest)).LoopOption <> clsLifeCycle.LoopOptions.lRun Then
                    Dim newNode As TreeNode
                    If destNode.GetNodeCount(False) > 0 Then
                        ' Steps down to the destination's last child, so the insert goes after it.
                        destNode = destNode.FirstNode
                        Do Until destNode.NextNode Is Nothing
                            destNode = destNode.NextNode
                        Loop
                        Dim cp As TreeNode = Lookup(tv, Source)
                        newNode = (If(Lookup(tv, destNode.Name).Parent Is Nothing, tv.Nodes, Lookup(tv, destNode.Name).Parent.Nodes)).Insert(Lookup(tv, destNode.Name).Index + 1, "_" & Source, cp.Text, cp.ImageIndex, cp.SelectedImageIndex)
                        ' newNode's parent is the chosen destination node, so its Name is the new
                        ' ParentUID.
                        Element.ParentUID = newNode.Parent.Name
                    Else
                        Dim cp As TreeNode = Lookup(tv, Source)
                        newNode = Lookup(tv, destNode.Name).Nodes.Add("_" & Source, cp.Text, cp.ImageIndex, cp.SelectedImageIndex)
                        Element.ParentUID = newNode.Parent.Name
                    End If
                    ShowNodeEnabled(newNode, Element.Enabled)
                    CopyAllChildNodes(tv, Source, newNode.Name)
                    RemoveNode(tv, Source)
                    newNode.Name = Source
                    newNode.EnsureVisible()
                    tv.SelectedNode = newNode
                    RefreshNodeControls(newNode.Name)
                    UpdateSortIndex(tv.Nodes)
                    ' Setting destNode to Nothing ends the search after a single move.
                    destNode = Nothing
                Else
                    ' A previous sibling set to lRun is passed over, and the search goes one
                    ' sibling further back.
                    destNode = destNode.PrevNode
                End If
            Loop
        Catch ex As Exception
            ExceptionHandler("cmdRight_click", ex, ErrModID)

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmdDown: the selected node swaps SortIndex with its previous sibling and is inserted
    ''' at that sibling's index, pushing it down one place. The first sibling does not move.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUp.Click

        Try
            Dim lNodeAr As List(Of clsLifeCycle.NodeArE) = OwnerTest.NodeAr
            Dim srcID As String = tv.SelectedNode.Name
            Dim elSelf As clsLifeCycle.NodeArE = OwnerTest.NodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = srcID))
            If Not tv.SelectedNode.PrevNode Is Nothing Then
                'move up
                Dim destID As String = tv.SelectedNode.PrevNode.Name
                Dim elnext As clsLifeCycle.NodeArE = lNodeAr.Find(Function(El As clsLifeCycle.NodeArE) (El.UniqueID = destID))

                Dim SrcSort As Short
                SrcSort = elnext.SortIndex
                elnext.SortIndex = elSelf.SortIndex
                elSelf.SortIndex = SrcSort


                Dim newSrc As TreeNode

                newSrc = Lookup(tv, srcID)

                ' Example: selected node at 3 and previous at 2; the copy goes in at 2, the
                ' previous sibling shifts to 3 and the original shifts to 4, and the original is
                ' then removed.
                newSrc = (If(Lookup(tv, elnext.UniqueID).Parent Is Nothing, tv.Nodes, Lookup(tv, elnext.UniqueID).Parent.Nodes)).Insert(Lookup(tv, elnext.UniqueID).Index, "_" & newSrc.Name, newSrc.Text, newSrc.ImageIndex, newSrc.SelectedImageIndex)
                ShowNodeEnabled(newSrc, elSelf.Enabled)
                CopyAllChildNodes(tv, srcID, newSrc.Name)
                RemoveNode(tv, srcID)
                Lookup(tv, "_" & srcID).Name = srcID
                tv.SelectedNode = newSrc
                RefreshNodeControls(newSrc.Name)


            End If
            ' Clears only the local reference; OwnerTest.NodeAr itself is unchanged.
            lNodeAr = Nothing
        Catch ex As Exception
            ExceptionHandler("cmdUp_Click", ex, ErrModID)

        End Try

    End Sub

End Class
