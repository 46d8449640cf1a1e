' Wraps two check boxes, one per value column, with a description label and a unit text on the
' shared base layout. The constructor hands its table and label to the base, which localises the
' description on Load. Def1 and Def2 hold the values SetDefault writes back, while Enable1,
' Enable2 and EnableEdit switch each box on or off. Every change of either box is re-raised as
' CheckedChanged, carrying the box number (1 or 2) and its new state.
Imports System
Imports System.Xml.Serialization

Imports Milazo.RenteRa.CFRessourcenmanager

Public Class UInputCheckBox
    Inherits UInputBase
    Implements IInput

    ' Class Events
    Public Class CheckedChangedEventArgs
        Inherits EventArgs
        Implements IDisposable

        ''' <summary>
        ''' nCheck identifies the box that changed (1 or 2), and bChecked is that box's Checked
        ''' value at that moment.
        ''' </summary>
        Public nCheck As Integer
        Public bChecked As Boolean

        Public Sub New(ByVal nCheck As Integer, ByVal bChecked As Boolean)
            MyBase.New()
            Me.nCheck = nCheck
            Me.bChecked = bChecked
        End Sub

        ' Dispose Pattern
        Private disposedValue As Boolean
        ''' <summary>
        ''' Resets the fields to 0 and False on the first call only; later calls just keep the flag
        ''' set.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                ' Clear data
                nCheck = 0
                bChecked = False

            End If
            ' Mark as disposed
            Me.disposedValue = True
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class
    ''' <summary>
    ''' e is passed ByRef, so a handler can replace the args object the raiser holds; each raise
    ''' builds a fresh instance.
    ''' </summary>
    Public Event CheckedChanged(ByVal sender As Object, ByRef e As CheckedChangedEventArgs)

    Private m_bDef1 As Boolean
    Private m_bDef2 As Boolean
    Private m_strUnit As String = ""

    Public Sub New()

        ' Hinzugefügt, um die Designerunterstützung zu aktivieren.
        InitializeComponent()

        PanelMain = tblMain
        LabelDesription = lblDescription
    End Sub

    ''' <summary>
    ''' Unit is stored directly in lblUnit rather than in a field, so it reads back exactly what the
    ''' label shows.
    ''' </summary>
    Public Property Unit() As String
        Get
            Return lblUnit.Text
        End Get
        Set(ByVal value As String)
            lblUnit.Text = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Property Def1() As Boolean
        Get
            Return m_bDef1
        End Get
        Set(ByVal value As Boolean)
            m_bDef1 = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Property Def2() As Boolean
        Get
            Return m_bDef2
        End Get
        Set(ByVal value As Boolean)
            m_bDef2 = value
        End Set
    End Property

    Public Property Show1() As Boolean Implements IInput.Show1
        Get
            Return MyBase.Show1()
        End Get
        Set(ByVal value As Boolean)
            MyBase.Show1 = value
        End Set
    End Property

    Public Property Show2() As Boolean Implements IInput.Show2
        Get
            Return MyBase.Show2()
        End Get
        Set(ByVal value As Boolean)
            MyBase.Show2 = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Property Enable1() As Boolean
        Get
            Return chkValue1.Enabled
        End Get
        Set(ByVal value As Boolean)
            chkValue1.Enabled = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Property Enable2() As Boolean
        Get
            Return chkValue2.Enabled
        End Get
        Set(ByVal value As Boolean)
            chkValue2.Enabled = value
        End Set
    End Property

    ' Show Hide Input
    Public Sub EnableEdit(ByVal i_bEnable1 As Boolean, ByVal i_bMust1 As Boolean, ByVal i_bEnable2 As Boolean, ByVal i_bMust2 As Boolean, Optional ByVal i_bHideWhenDisabled As Boolean = False)
        chkValue1.Enabled = i_bEnable1
        chkValue2.Enabled = i_bEnable2
        ' The control is hidden only when hiding is requested and both boxes are disabled. Enable
        ' flags False and False with hiding hide it; True and False with hiding, or any flags
        ' without hiding, keep it visible.
        If i_bHideWhenDisabled Then
            Visible = i_bEnable1 Or i_bEnable2
        Else
            Visible = True
        End If
    End Sub

    ' Input Test
    Private Function Validate1() As Boolean
        If chkValue1.Enabled Then
            Return True
        Else
            Return True
        End If
    End Function

    ' Input Test
    Private Function Validate2() As Boolean
        If chkValue2.Enabled Then
            Return True
        Else
            Return True
        End If
    End Function

    ' Input Test
    Public Function ValidateInput() As Boolean Implements IInput.ValidateInput
        ' And evaluates both checks rather than stopping at the first False.
        Return (Validate1() And Validate2())
    End Function

    ' Input Set Default
    Public Function SetDefault() As Boolean Implements IInput.SetDefault
        ' Assigning Checked raises the box's CheckedChanged only when the value actually changes,
        ' so applying defaults can fire this control's CheckedChanged for box 1, box 2, both or
        ' neither.
        chkValue1.Checked = m_bDef1
        chkValue2.Checked = m_bDef2
        Return True
    End Function

    Private Sub chkValue1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkValue1.CheckedChanged
        ' Numbering this event 1 and the one below 2 lets a single handler tell the boxes apart.
        RaiseEvent CheckedChanged(Me, New UInputCheckBox.CheckedChangedEventArgs(1, chkValue1.Checked))
    End Sub

    Private Sub chkValue2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkValue2.CheckedChanged
        RaiseEvent CheckedChanged(Me, New UInputCheckBox.CheckedChangedEventArgs(2, chkValue2.Checked))
    End Sub

End Class
