' Shows a three-level tree of active devices, grouped by energy and then by air handling, and
' keeps at most one node checked as the current choice. CreateTree builds the tree once from the
' constructor. Mouse clicks and the CurrrentDevice setter both clear every check through
' DeSelectAllNodes, check one node, store its path in m_strCurrentDevice and raise PopupChanged.
' IsValidDevice backs both CanClose and the right-click hide, and accepts a stored path only if it
' reaches below a root. Root nodes lose their checkbox each time they are drawn, through a
' TVM_SETITEM message sent to the native tree view.
Imports System.ComponentModel.Design
Imports System.Runtime.InteropServices

<Obsolete("Popup no longer supported")> _
Partial Public Class FPopupForm

    Public Event PopupChanged As PopupChangedEventHandler

    ''' <summary>
    ''' Holds the TreeNode.FullPath of the chosen node, or Nothing until a choice is made;
    ''' IsValidDevice reads it.
    ''' </summary>
    Dim m_strCurrentDevice As String = Nothing

    ' Declaration of the complex structures and
    ' constants needed to remove the checkbox
    ' on the root nodes.
    <StructLayout(LayoutKind.Sequential)> _
    Structure TVITEM
        ''' <summary>
        ''' Sequential layout, so SendMessage can pass this to the native tree view as its item
        ''' structure; only mask, hItem, state and stateMask are filled here.
        ''' </summary>
        Public mask As Integer
        Public hItem As IntPtr
        Public state As Integer
        Public stateMask As Integer
        <MarshalAs(UnmanagedType.LPTStr)> Public lpszText As String
        Public cchTextMax As Integer
        Public iImage As Integer
        Public iSelectedImage As Integer
        Public cChildren As Integer
        Public lParam As IntPtr
    End Structure
    Const TVIF_STATE As Integer = &H8
    Const TVIS_STATEIMAGEMASK As Integer = &HF000
    Const TV_FIRST As Integer = &H1100
    Const TVM_SETITEM As Integer = TV_FIRST + 63

    ' Declaration of the function that allows us to remove the
    ' checkbox from the root nodes.
    <DllImport("User32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByRef lParam As TVITEM) As Integer
    End Function

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call CreateTree()
    End Sub

    ''' <summary>
    ''' Setting clears every check first, and stores the value even when no node matches it; the
    ''' node is checked and PopupChanged raised only when GetNodeByPath finds a match.
    ''' </summary>
    Public Property CurrrentDevice() As String
        Set(ByVal Value As String)
            Call DeSelectAllNodes()
            m_strCurrentDevice = Value
            tvDevices.SelectedNode = GetNodeByPath(m_strCurrentDevice)
            If Not IsNothing(tvDevices.SelectedNode) Then
                tvDevices.SelectedNode.Checked = True
                Using e As New PopupChangedEventArgs(Me)
                    RaiseEvent PopupChanged(Me, e)
                End Using
            End If
        End Set
        Get
            Return (m_strCurrentDevice)
        End Get
    End Property

    Public ReadOnly Property CanClose() As Boolean
        Get
            Return (IsValidDevice)
        End Get
    End Property

    Protected Sub OnPopupChanged(ByVal e As PopupChangedEventArgs)
        RaiseEvent PopupChanged(Me, e)
    End Sub

    Private Sub FPopupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tvDevices.ExpandAll()
        ' Nodes.Item(0) assumes CreateTree produced at least one root node.
        If IsNothing(tvDevices.SelectedNode) Then
            tvDevices.SelectedNode = tvDevices.Nodes.Item(0)
        End If
    End Sub

    Private Sub CreateTree()
        ' -1 acts as "no group yet", so the first active description always opens a new energy
        ' root and air-handling node.
        Dim eLastEnergy As CCommon.EEnergy = -1
        Dim eLastAirHandling As CCommon.EAirHandling = -1
        Dim oNodeEnergy As TreeNode = Nothing
        Dim oNodeAirHandling As TreeNode = Nothing
        Dim oNodeDevice As TreeNode = Nothing
        Dim i As Integer
        Dim iIndex As Integer

        tvDevices.Nodes.Clear()
        ' Grouping relies on the order of CCommon.DEVICES. For example, (E1,A1), (E1,A1), (E1,A2),
        ' (E2,A1) gives root E1 with A1 (two devices) and A2 (one), then root E2 with its own A1;
        ' a repeated pair that is not consecutive gets a second node.
        For Each oDesc As CCommon.TDeviceDescription In CCommon.DEVICES
            If oDesc.Active Then
                If oDesc.Energy <> eLastEnergy Then
                    iIndex = tvDevices.Nodes.Add(New UTreeNode(True, False, oDesc))
                    oNodeEnergy = tvDevices.Nodes.Item(iIndex)
                    eLastEnergy = oDesc.Energy
                    ' Without this reset, E2's A1 in the example above would match the last value
                    ' and its device would land under E1's A1 node.
                    eLastAirHandling = -1   'Force to create a new air handling node
                End If
                If oDesc.AirHandling <> eLastAirHandling Then
                    i = oNodeEnergy.Nodes.Add(New UTreeNode(False, True, oDesc))
                    oNodeAirHandling = oNodeEnergy.Nodes.Item(i)
                    eLastAirHandling = oDesc.AirHandling
                End If
                oNodeAirHandling.Nodes.Add(New UTreeNode(False, False, oDesc))
            End If
        Next
    End Sub

    ' Remove the checkbox
    ' of the root node
    Private Sub HideRootCheckBox(ByVal node As TreeNode)
        Dim tvi As TVITEM = New TVITEM()
        tvi.hItem = node.Handle
        ' TVIF_STATE makes the control apply only the state fields; a zero state under the
        ' state-image mask removes the state image, which is the checkbox.
        tvi.mask = TVIF_STATE
        tvi.stateMask = TVIS_STATEIMAGEMASK
        tvi.state = 0
        SendMessage(tvDevices.Handle, TVM_SETITEM, IntPtr.Zero, tvi)
    End Sub

    ''' <summary>
    ''' Because oParent is ByRef, the caller's variable ends up as Nothing after the walk up to the
    ''' root.
    ''' </summary>
    Private Sub DeSelectParentNodes(ByRef oParent As TreeNode)
        While Not IsNothing(oParent)
            If oParent.Checked Then
                oParent.Checked = False
            End If
            oParent = oParent.Parent
        End While
    End Sub

    Private Sub DeSelectChildNodes(ByVal childes As TreeNodeCollection)
        For Each onNode As TreeNode In childes
            If onNode.Checked Then
                onNode.Checked = False
            End If
            Call DeSelectChildNodes(onNode.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' Roots are unchecked unconditionally, and their whole subtrees are unchecked recursively, so
    ''' every node in the tree ends unchecked.
    ''' </summary>
    Private Sub DeSelectAllNodes()
        For Each onNode As TreeNode In tvDevices.Nodes
            onNode.Checked = False
            Call DeSelectChildNodes(onNode.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' Searches only the direct children of each root, comparing FullPath case-insensitively, so a
    ''' root path or a third-level path never matches.
    ''' </summary>
    Private Function GetNodeByPath(ByVal strFullPath As String) As TreeNode
        For Each onTop As TreeNode In tvDevices.Nodes
            For Each onNode As TreeNode In onTop.Nodes
                If String.Compare(onNode.FullPath, strFullPath, True) = 0 Then
                    Return (onNode)
                End If
            Next
        Next
        Return (Nothing)
    End Function

    Private Sub tvDevices_DrawNode(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles tvDevices.DrawNode
        ' A node with no parent is a root; its checkbox is removed on every draw, and the default
        ' drawing still runs afterwards.
        If e.Node.Parent Is Nothing Then
            Call HideRootCheckBox(e.Node)
        End If
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Whatever the clicked node's prior state, the result is the same: it becomes the only checked
    ''' and selected node, and its path becomes the current device, even when it is a root.
    ''' </summary>
    Private Sub tvDevices_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvDevices.NodeMouseClick
        If e.Node.Checked Then
            Call DeSelectAllNodes()
            tvDevices.SelectedNode = e.Node
            e.Node.Checked = True
        Else
            Call DeSelectAllNodes()
            tvDevices.SelectedNode = e.Node
            e.Node.Checked = True
        End If
        m_strCurrentDevice = e.Node.FullPath
        Using oEvent As New PopupChangedEventArgs(Me)
            RaiseEvent PopupChanged(Me, oEvent)
        End Using
    End Sub

    Private Function IsValidDevice() As Boolean
        Dim strItems As String() = Nothing

        If Not IsNothing(m_strCurrentDevice) Then
            ' Splits on the TreeView default path separator. For example, "Root\Child" gives two
            ' parts and passes, while "Root" gives one and fails; Nothing also fails.
            strItems = Split(m_strCurrentDevice, "\")
            If strItems.Length > 1 Then
                Return (True)
            End If
        End If
        Return (False)
    End Function

    Private Sub tvDevices_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvDevices.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' A right-click hides the form only once a node below a root has been chosen.
            If IsValidDevice() Then Me.Visible = False
        End If
    End Sub

End Class
