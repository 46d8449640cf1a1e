Imports System.Runtime.InteropServices

''' <summary>
''' Checked tree in which nodes flagged as energy or air-handling parents get their check box hidden
''' and ignore clicks; any other node is selected by clicking, or, at the third level only, by
''' assigning CurrentNode, and either way every other check mark is cleared first.
''' </summary>
<ToolboxBitmapAttribute(GetType(TreeView))> _
Public Class UTree
    Implements ILanguage

#Region "Internal Classes:"
    ''' <summary>
    ''' Passed to SelectionChanged with the selected path and node; both raisers create it in a
    ''' Using block, so it is disposed when the handlers return and a handler that keeps it finds
    ''' strNode cleared.
    ''' </summary>
    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Implements IDisposable

        ' This method is called by the Dispose method.
        ' The bulk of the clean-up code is implemented in Dispose(ByVal disposing As Boolean).
        ' The method Dispose() calls the Dispose(Disposing As Boolean) overload as shown here.
        ' When Dispose() calls Dispose(True), the overloaded method disposes all managed resources. 
        Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
            ' Only strNode is released, and only on the first call; oNode stays set and the
            ' disposing flag is not consulted.
            If Not Me.disposedValue Then
                Me.strNode = Nothing
            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Overloads Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub


#Region "Member Variables:"
        Public strNode As String
        Public oNode As UTreeNode
        Private disposedValue As Boolean ' To detect redundant calls
#End Region

#Region "Public Constructors:"
        Public Sub New(ByVal strNode As String, ByVal oNode As UTreeNode)
            MyBase.New()
            Me.strNode = strNode
            Me.oNode = oNode
        End Sub
#End Region
    End Class
#End Region

#Region "Delegates:"
    Public Delegate Sub SelectionChangedEventHandler(ByVal sender As Object, _
            ByVal e As SelectionChangedEventArgs)
#End Region

#Region "Required by TreeView to hide parent node's check boxes:"
    ''' <summary>
    ''' Managed copy of the native tree-view item record sent with TVM_SETITEM; field order and
    ''' sequential layout must match it, and the Auto charset matches the Auto-declared SendMessage.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Charset:=CharSet.Auto)> _
    Public Structure TVITEM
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

    Private Const TVIF_STATE As Integer = 8
    ''' <summary>
    ''' 61440 is &amp;HF000, the four state bits that hold the state image index; TVM_SETITEM below
    ''' works out to 4352 + 63 = 4415.
    ''' </summary>
    Private Const TVIS_STATEIMAGEMASK As Integer = 61440
    Private Const TV_FIRST As Integer = 4352
    Private Const TVM_SETITEM As Integer = TV_FIRST + 63

    ''' <summary>
    ''' ByRef makes the structure travel as a pointer in lParam, as the message expects.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "User32.dll" _
        (ByVal hwnd As IntPtr, ByVal msg As Integer, _
         ByVal wParam As IntPtr, ByRef lParam As TVITEM) As Integer
#End Region

#Region " Member Variables "
    ''' <summary>
    ''' Backslash-separated path of the current selection as FullPath gives it; Nothing until a node
    ''' is clicked or CurrentNode is set.
    ''' </summary>
    Private m_strCurrentNode As String = Nothing
#End Region

#Region "Public Constructors:"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Chains to the parameterless constructor further below, so a tree created this way also
        ' gets owner drawing before it joins the container.
        MyClass.New()
        If (Not (container Is Nothing)) Then
            container.Add(Me)
        End If
    End Sub
#End Region

#Region "Property Methods:"

    ''' <summary>
    ''' The current selected node is specified as " parent node \ ... \ current node",
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(True), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property CurrentNode() As String
        Get
            Return m_strCurrentNode
        End Get

        Set(ByVal Value As String)
            'Deselect all checked nodes:
            DeSelectAllNodes()

            ' Stored even if no node matches, in which case CurrentNode returns the given text
            ' while SelectedNode becomes Nothing, nothing is checked and no event is raised.
            m_strCurrentNode = Value
            'Select desired node:
            Me.SelectedNode = GetNodeByPath(m_strCurrentNode)
            ' Unlike a click, an assignment raises the event every time a node matches, even when
            ' the path has not changed.
            If (Not IsNothing(SelectedNode)) Then
                SelectedNode.Checked = True
                Using e As New SelectionChangedEventArgs(m_strCurrentNode, CType(Me.SelectedNode, UTreeNode))
                    'Raise event:
                    RaiseEvent SelectionChanged(Me, e)
                End Using
            End If
        End Set
    End Property

    ''' <summary>
    ''' Return Name of selected leaf in tree
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(True), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property CurrentLeaf() As String
        Get
            ' Returns the last backslash segment, for example "A\B\C D" gives "C D"; a path
            ' without a backslash comes back whole and an unset path gives an empty string.
            If (Not IsNothing(m_strCurrentNode)) Then
                Dim strPath As String() = m_strCurrentNode.Split(New String() {"\"}, StringSplitOptions.None)
                Return strPath(strPath.Length - 1)
            Else
                Return ""
            End If
        End Get
    End Property
#End Region

#Region "Public Constructors:"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' OwnerDrawAll routes every node through OnDrawNode, where parent check boxes are hidden.
        Me.DrawMode = TreeViewDrawMode.OwnerDrawAll
    End Sub
#End Region

#Region "Private Methods:"

    ''' <summary>
    ''' Setting the state to 0 under the state image mask removes the node's state image, which
    ''' carries its check box; needs the window handles of both tree and node.
    ''' </summary>
    Private Sub HideRootCheckBox(ByVal node As TreeNode)
        Dim tvi As TVITEM = New TVITEM()
        tvi.hItem = node.Handle
        tvi.mask = TVIF_STATE
        tvi.stateMask = TVIS_STATEIMAGEMASK
        tvi.state = 0
        SendMessage(Me.Handle, TVM_SETITEM, IntPtr.Zero, tvi)
    End Sub

    ''' <summary>
    ''' Walks every depth below the given level, so DeSelectAllNodes together with the two level
    ''' methods leaves no node checked.
    ''' </summary>
    Private Sub DeSelectDeviceNodes(ByVal airHandlingNodes As TreeNodeCollection)
        For Each objDeviceNode As TreeNode In airHandlingNodes
            'Uncheck current node:
            If (objDeviceNode.Checked) Then
                objDeviceNode.Checked = False
            End If
            'Recursive call for subordinate nodes:
            DeSelectDeviceNodes(objDeviceNode.Nodes)
        Next objDeviceNode
    End Sub

    Private Sub DeSelectAirHandlingNodes(ByVal energyNodes As TreeNodeCollection)
        For Each objEnergyNodes As TreeNode In energyNodes
            objEnergyNodes.Checked = False
            DeSelectDeviceNodes(objEnergyNodes.Nodes)
        Next objEnergyNodes
    End Sub

    Private Sub DeSelectAllNodes()
        For Each objNode As TreeNode In Me.Nodes
            objNode.Checked = False
            DeSelectAirHandlingNodes(objNode.Nodes)
        Next objNode
    End Sub

#Region "Get Node by full path:"
    ''' <summary>
    ''' Searches the third level only and compares case-insensitively, returning the first match; a
    ''' shorter path such as "A\B" never matches and gives Nothing.
    ''' </summary>
    Private Function GetNodeByPath(ByVal strFullPath As String) As TreeNode
        For Each objNode As TreeNode In Me.Nodes
            For Each objAddOnNode As TreeNode In objNode.Nodes
                For Each objDeviceNode As TreeNode In objAddOnNode.Nodes
                    If (String.Compare(objDeviceNode.FullPath, _
                                       strFullPath, True) = 0) Then
                        Return objDeviceNode
                    End If
                Next
            Next
        Next
        Return Nothing
    End Function
#End Region
#End Region

#Region "Protected Methods:"

    Protected Overrides Sub OnDrawNode(ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs)
        MyBase.OnDrawNode(e)
        ' Every drawn node must be a UTreeNode, otherwise this cast throws.
        Dim node As UTreeNode = CType(e.Node, UTreeNode)
        If ((node.IsEnergyParent) Or _
            (node.IsAirHandlingParent)) Then
            HideRootCheckBox(e.Node)
        End If
        e.DrawDefault = True
    End Sub

    Protected Overrides Sub OnNodeMouseClick(ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        MyBase.OnNodeMouseClick(e)
        Dim objNode As UTreeNode = CType(e.Node, UTreeNode)
        Dim bNewDevice As Boolean = False
        ' This method changes nothing for parent nodes: check marks, selection and the stored path
        ' stay as they were.
        If ((objNode.IsEnergyParent) Or (objNode.IsAirHandlingParent)) Then

        Else
            'Update(uncheck) all checked nodes:
            DeSelectAllNodes()
            Me.SelectedNode = e.Node
            e.Node.Checked = True
            'Check if same or different project was clicked:
            If (IsNothing(m_strCurrentNode)) Then
                bNewDevice = True
            Else
                ' This comparison is case-sensitive, unlike GetNodeByPath, so clicking the current
                ' node again raises no event while a path differing only in case counts as new.
                If (String.Compare(m_strCurrentNode, e.Node.FullPath) <> 0) Then
                    bNewDevice = True
                End If
            End If
            ' Stored before the test so IsValidDevice sees the clicked path; a top-level node is
            ' stored too but raises no event.
            m_strCurrentNode = e.Node.FullPath
            If (bNewDevice And IsValidDevice()) Then
                Using o As New SelectionChangedEventArgs(m_strCurrentNode, _
                                                         CType(e.Node, UTreeNode))
                    'Raise event:
                    RaiseEvent SelectionChanged(Me, o)
                End Using
            End If
        End If
    End Sub

#End Region

#Region "Public Methods:"
    ''' <summary>
    ''' True when the path has at least one backslash: "A" gives False, "A\B" gives True.
    ''' </summary>
    Private Function IsValidDevice() As Boolean
        If (Not IsNothing(m_strCurrentNode)) Then
            Dim strLocalNode As String() = Split(m_strCurrentNode, "\")
            If (strLocalNode.Length > 1) Then
                Return True
            End If
        End If
        Return False
    End Function

    Public Sub UpdateLanguage() Implements ILanguage.UpdateLanguage
        ' Only the first two levels are refreshed here, and each of their nodes must be a
        ' UTreeNode for the loop cast to succeed.
        For Each objUpperNode As UTreeNode In Me.Nodes
            objUpperNode.UpdateLanguage()
            For Each objSubNode As UTreeNode In objUpperNode.Nodes
                objSubNode.UpdateLanguage()
            Next
        Next

        If (Not (IsNothing(SelectedNode))) Then
            Dim thisNode As UTreeNode = CType(SelectedNode, UTreeNode)
            ' For any node other than an energy parent, the stored path is rebuilt from its device
            ' data as "energy\air handling\family description", so CurrentLeaf then gives family
            ' and description joined by a space.
            If (Not thisNode.IsEnergyParent) Then
                Dim device As CCommon.TDeviceDescription = thisNode.Device
                Dim strEnergy As String = CCommon.EnergyToDescription(device.Energy)
                Dim strAirHandling As String = CCommon.AirHandlingToDescription(device.AirHandling)
                Dim strFamily As String = CCommon.FamiliyToDescription(device.Family)
                m_strCurrentNode = String.Format("{0}\{1}\{2} {3}", strEnergy, strAirHandling, strFamily, device.Description)
            End If
        End If
    End Sub
#End Region

#Region "Events:"
    ''' <summary>
    ''' Raised by a click on a non-parent node with a new multi-segment path, and by assigning
    ''' CurrentNode a path that matches a third-level node.
    ''' </summary>
    Public Event SelectionChanged As SelectionChangedEventHandler
#End Region
End Class
