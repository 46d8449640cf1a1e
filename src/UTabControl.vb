Option Strict On
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.TabControl))> _
Public Class UTabControl
    Inherits System.Windows.Forms.TabControl
    Implements ILanguage

    Public Delegate Sub PaintDelegate(ByVal e As System.Windows.Forms.PaintEventArgs)
    Public Delegate Sub SizeChangedDelegate(ByVal e As System.EventArgs)

    ''' <summary>
    ''' Cleared while SetVisible and SetInvisible move pages, so hiding keeps a page in m_oList and
    ''' showing it again does not add a duplicate.
    ''' </summary>
    Private m_bAddToList As Boolean = True
    ''' <summary>
    ''' Every UTabPage ever added, in original order, including hidden ones; SetVisible uses it to
    ''' restore a page's position.
    ''' </summary>
    Private m_oList As New List(Of Milazo.RenteRa.UTabPage)
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer. 
        InitializeComponent()

    End Sub

    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        MyBase.OnControlAdded(e)
        If (Me.m_bAddToList) Then
            If (TypeOf e.Control Is UTabPage) Then
                If (Not Me.m_oList.Contains(CType(e.Control, UTabPage))) Then
                    Me.m_oList.Add(CType(e.Control, UTabPage))
                End If
            Else

            End If
        End If
    End Sub

    Protected Overrides Sub OnControlRemoved(ByVal e As System.Windows.Forms.ControlEventArgs)
        MyBase.OnControlRemoved(e)
        If (Me.m_bAddToList) Then
            If (TypeOf e.Control Is UTabPage) Then
                If (Me.m_oList.Contains(CType(e.Control, UTabPage))) Then
                    Me.m_oList.Remove(CType(e.Control, UTabPage))
                End If
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Note This approach requires adding an event procedure that handles the Selecting event. If you want your System.Windows.Forms.TabPage.
    ''' Enabled property to have an effect, instead of checking it in your Name.Selected | SelectedIndexChanged event procedure, 
    ''' you can check in the code of the Selecting event procedure and then set e.Cancel to true.
    ''' </summary>    
    Protected Overrides Sub OnSelecting(ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        MyBase.OnSelecting(e)
        ' In the designer disabled pages stay selectable so they can still be edited.
        If (Not Me.IsDesignMode()) Then
            If (Not IsNothing(e.TabPage)) Then
                If (Not e.TabPage.Enabled) Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises the MouseMove event.
    ''' </summary>
    ''' <param name="e">A System.Windows.Forms.MouseEventArgs that contains the event data.</param>
    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' Pointing at a disabled tab header shows the No cursor; away from any tab the cursor is
        ' left as it was.
        For i As Integer = 0 To TabPages.Count - 1
            If (GetTabRect(i).Contains(e.X, e.Y)) Then
                If (Not TabPages(i).Enabled) Then
                    Me.Cursor = Cursors.No
                Else
                    Me.Cursor = Cursors.Default
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Raises the SizeChanged event.
    ''' </summary>
    ''' <param name="e">An System.EventArgs that contains the event data.</param>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        ' Only the selected page is refreshed after a resize.
        For i As Integer = 0 To TabPages.Count - 1
            If (Me.SelectedIndex = i) Then
                Me.TabPages(i).Refresh()
            End If
        Next
    End Sub

    ''' <summary>
    ''' True means the page is currently in Controls, not Control.Visible; setting it adds or
    ''' removes the page.
    ''' </summary>
    Default Public Property Visible(ByVal tpTabPage As UTabPage) As Boolean
        Get
            If (Me.Controls.Contains(tpTabPage)) Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            If (value) Then
                Me.SetVisible(tpTabPage)
            Else
                Me.SetInvisible(tpTabPage)
            End If
        End Set

    End Property
    ''' <summary>
    ''' Acts only on shown pages: a hidden page reads False and ignores the set.
    ''' </summary>
    Public Property Enable(ByVal tpTabPage As UTabPage) As Boolean
        Get
            If (Me.Controls.Contains(tpTabPage)) Then
                Return tpTabPage.Enabled
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            If (Me.Controls.Contains(tpTabPage)) Then
                tpTabPage.Enabled = value
            End If
        End Set
    End Property

    Public ReadOnly Property AnyTapPageDisabled() As Boolean
        Get
            Dim oTabPage As UTabPage

            ' Only shown pages are checked, and each must be a UTabPage or the cast fails.
            For Each oTabPage In Me.TabPages
                If Not (oTabPage.Enabled) Then Return True
            Next
            Return False
        End Get
    End Property


    ''' <summary> 
    ''' Anzeigen der TabPage 
    ''' </summary> 
    ''' <param name="i_tpTabPage"></param> 
    Private Sub SetVisible(ByVal i_tpTabPage As UTabPage)
        ' Ignored while there is no parent or the parent is disposed.
        If Not IsNothing(Parent) AndAlso Not Me.Parent.IsDisposed Then
            Dim iNewIndex As Integer = -1
            Dim bNewPageFound As Boolean = False

            If Not (Me.Controls.Contains(i_tpTabPage)) Then
                Try
                    iNewIndex = 0

                    Dim oCurrTabPage As UTabPage

                    ' Counts shown pages that precede this one in m_oList. Example: list A,B,C,D
                    ' with B and D shown; showing C counts B, stops at D, and inserts at 1, giving
                    ' B,C,D.
                    For Each oCurrTabPage In m_oList
                        If (Me.Controls.Contains(oCurrTabPage)) Then
                            bNewPageFound = True
                            If (Me.m_oList.IndexOf(oCurrTabPage) > Me.m_oList.IndexOf(i_tpTabPage)) Then
                                Exit For
                            Else
                                iNewIndex += 1
                            End If
                        End If
                    Next

                    Me.m_bAddToList = False
                    If (bNewPageFound) Then
                        If (iNewIndex >= Me.TabPages.Count) Then
                            Me.TabPages.Add(i_tpTabPage)
                        Else
                            Me.TabPages.Insert(iNewIndex, i_tpTabPage)
                        End If
                    Else
                        Me.TabPages.Add(i_tpTabPage)
                    End If
                    Me.m_bAddToList = True
                Catch oExc As Exception
                    Throw
                End Try
                ShowSelectedPage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mono shows a page only when the selected index changes, so after adding or removing a page
    ''' the selected one may stay hidden.
    ''' </summary>
    Private Sub ShowSelectedPage()
        Dim nIndex As Integer = Me.SelectedIndex
        Me.SelectedIndex = -1
        Me.SelectedIndex = nIndex
    End Sub

    ''' <summary>
    ''' Hidden pages are not among the controls, so they get the current language here.
    ''' </summary>
    Public Sub UpdateLanguage() Implements ILanguage.UpdateLanguage
        For Each oTabPage As UTabPage In m_oList
            If Not Me.Controls.Contains(oTabPage) Then
                oTabPage.UpdateLanguage()
                CHelper.UpdateLanguage(oTabPage.Controls)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Also reports design time for any code running inside the devenv process.
    ''' </summary>
    Protected Function IsDesignMode() As Boolean
        Return Me.DesignMode Or Process.GetCurrentProcess().ProcessName = "devenv"
    End Function

    ''' <summary> 
    ''' Verstecken der TabPage 
    ''' </summary> 
    ''' <param name="i_tpTabPage"></param> 
    Private Sub SetInvisible(ByVal i_tpTabPage As UTabPage)
        If Not IsNothing(Parent) AndAlso Not Me.Parent.IsDisposed Then
            If (Me.Controls.Contains(i_tpTabPage)) Then
                Me.m_bAddToList = False
                Me.Controls.Remove(i_tpTabPage)
                Me.m_bAddToList = True
                ShowSelectedPage()
            End If
        End If
    End Sub

End Class
