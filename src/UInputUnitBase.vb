Imports Milazo.RenteRa.CCommon

''' <summary>
''' Host and base for the per-family input panels. The host holds one child panel in m_oControl and
''' forwards mask, default and validation calls to it.
''' </summary>
Public Class UInputUnitBase
    Inherits System.Windows.Forms.UserControl

#Region "constructor"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Creates a new instance.
    ''' </summary>
	''' -----------------------------------------------------------------------------
	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

#End Region

    Protected m_eFamily As EFamilies
    ''' <summary>
    ''' The panel created by Add. SetInputMask, ValidateInput and SetDefaults require Add to have
    ''' run first.
    ''' </summary>
    Protected m_oControl As UserControl

    ''' <summary>
    ''' Summary of CurDevice.
    ''' </summary>
    Public ReadOnly Property CurDevice() As UserControl
        Get
            Return m_oControl
        End Get
    End Property

    ''' <summary>
    ''' Summary of Add.
    ''' </summary>
    Public Sub Add(ByVal i_eDevice As CCommon.TDeviceDescription)
        ' Clear detaches the previous panel; it is disposed below once a new panel replaces it.
        Dim oPrevious As UserControl = m_oControl
        Controls.Clear()

        Select Case (i_eDevice.Family)

            Case EFamilies.RoofVent
                m_oControl = New UInputUnitRoofVent()

            Case EFamilies.TopVentGas
                m_oControl = New UInputUnitTopVentGas()

            Case EFamilies.TopVent
                m_oControl = New UInputUnitTopVent()

            Case EFamilies.ProcessVent
                m_oControl = New UInputUnitProcessVent()

            ' Families without a case leave m_oControl as it was, so the panel removed above is
            ' added again.
            Case Else

        End Select

        If oPrevious IsNot Nothing AndAlso oPrevious IsNot m_oControl Then
            oPrevious.Dispose()
        End If

        Controls.Add(m_oControl)
        ' Index 0 is the new panel because Clear left no other child.
        Controls(0).Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Summary of Clear.
    ''' </summary>
    Public Sub Clear()
        Controls.Clear()
    End Sub
    ''' <summary>
    ''' Summary of SetInputMask.
    ''' </summary>
    Public Sub SetInputMask(ByVal i_eDevice As CCommon.TDeviceDescription)
        ' Protected members can be called on the child here because it is also a UInputUnitBase.
        DirectCast(m_oControl, UInputUnitBase).EnableInput(i_eDevice)
    End Sub

    ''' <summary>
    ''' Summary of ValidateInput.
    ''' </summary>
    Public Function ValidateInput() As Boolean
        Return DirectCast(m_oControl, UInputUnitBase).ValidateInputValues
    End Function

    ''' <summary>
    ''' Summary of SetDefaults.
    ''' </summary>
    Public Function SetDefaults() As Boolean
        Return DirectCast(m_oControl, UInputUnitBase).SetDefaultValues
    End Function

    ''' <summary>
    ''' Abstract function.
    ''' </summary>
    Protected Overridable Sub EnableInput(ByVal i_eDevice As CCommon.TDeviceDescription)

    End Sub

    ''' <summary>
    ''' Abstract functions
    ''' </summary>
    Protected Overridable Function SetDefaultValues() As Boolean
        ' Panels that do not override these functions report failure.
        Return False
    End Function

    ''' <summary>
    ''' Abstract functions
    ''' </summary>
    Protected Overridable Function ValidateInputValues() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Summary looks for the limits to show in the input fields
    ''' </summary>
    Protected Overridable Function GetLimits(
   ByVal i_eDeviceType As Integer,
   ByVal i_strControl As String,
   ByVal i_oLimits() As TInputLimits) As Double()
        Dim tInputLimit As TInputLimits
        ' The device type must match exactly, while the control name is compared
        ' case-insensitively. The first matching entry wins, and Nothing is returned when none
        ' matches.
        For Each tInputLimit In i_oLimits
            If (i_eDeviceType = tInputLimit.DeviceType And _
            String.Compare(i_strControl, tInputLimit.Control, True) = 0) Then
                Return tInputLimit.Limits
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Inputlimits are not constants. 
    ''' At the moment we are debugging all input sizes are set to max. df.:= 0 - 0 (no limit)
    ''' </summary>
    Protected Structure TInputLimits
        Private m_nDeviceType As Integer
        Private m_strControl As String
        Private m_ardblLimits() As Double

    ''' <summary>
    ''' Summary of TInputLimits.
    ''' </summary>
        Public Sub New(ByVal i_nDeviceType As Integer, _
            ByVal i_strControl As String, _
            ByVal ParamArray i_ardblLimits() As Double)

            m_nDeviceType = i_nDeviceType
            m_strControl = i_strControl
            ' The array is stored by reference. Limits hands back the table's own array, so
            ' changes made through it alter the shared table.
            m_ardblLimits = i_ardblLimits
        End Sub

        Friend ReadOnly Property DeviceType() As Integer
            Get
                Return m_nDeviceType
            End Get
        End Property

        Friend ReadOnly Property Control() As String
            Get
                Return m_strControl
            End Get
        End Property

        Friend ReadOnly Property Limits() As Double()
            Get
                Return m_ardblLimits
            End Get
        End Property
    End Structure
End Class
