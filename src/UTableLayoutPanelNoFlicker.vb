Option Strict On
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.TableLayoutPanel))> _
Public Class UTableLayoutPanelNoFlicker
    Inherits System.Windows.Forms.TableLayoutPanel

    Public Delegate Sub PaintDelegate(ByVal e As System.Windows.Forms.PaintEventArgs)
    Public Delegate Sub SizeChangedDelegate(ByVal e As System.EventArgs)

    ''' <summary>
    ''' Stays False until the first cell paint, so earlier size changes are raised at once.
    ''' </summary>
    Private m_bUseSizeChangedDelegateHandler As Boolean = False

    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' Timing Problem of the TableLayoutPanel.
    ''' When SizeChanged is raised, the TableLayoutPanel is not fully updated and it can cause exceptions when calling Refresh(), ...
    ''' To prevent this behaviour, the OnSizeChanged is called delayed, when the size of the TableLayoutPanel has already been updated
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SizeChangedDelegateHandler(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
    End Sub

    ''' <summary>
    ''' Raises the SizeChanged event.
    ''' </summary>
    ''' <param name="e">An System.EventArgs that contains the event data.</param>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        If (Me.m_bUseSizeChangedDelegateHandler) Then
            ' BeginInvoke needs a window handle; if this check fails the size change is not
            ' raised.
            If (Me.Handle.ToInt32 > 0) Then
                ' Create an instance of the SizeChanged delegate   
                Dim args(0) As Object
                args(0) = CType(e, System.EventArgs)

                Dim oSizeChangedDelegate As SizeChangedDelegate = AddressOf Me.SizeChangedDelegateHandler

                ' Runs SizeChangedDelegateHandler later on the UI thread, after the panel has
                ' finished updating its layout.
                Me.BeginInvoke(oSizeChangedDelegate, args)
            End If
        Else
            MyBase.OnSizeChanged(e)
        End If
    End Sub

    Private Sub PaintDelegateHandler(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnCellPaint(ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs)
        ' From the first cell paint on, every size change is delayed.
        Me.m_bUseSizeChangedDelegateHandler = True
        MyBase.OnCellPaint(e)
    End Sub

End Class
