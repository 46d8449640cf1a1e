' Holds an input dictionary, created empty, from a device stored under the key "Device", or as a
' copy of another dictionary's entries.
Imports Milazo.RenteRa.CCommon

<Serializable()> _
Public Class CFInput

    Private m_dicInput As New CDictObject

    Public Sub New()

    End Sub

    Public Sub New(ByVal i_oDevice As TDeviceDescription)
        m_dicInput.Add("Device", i_oDevice)

    End Sub

    Public Sub New(ByVal i_oDictionary As CDictObject)
        For Each strKey As String In i_oDictionary.Keys
            m_dicInput.Add(strKey, i_oDictionary(strKey))
        Next

    End Sub

    Public Property Input() As CDictObject
        Get
            Return m_dicInput
        End Get
        Set(ByVal value As CDictObject)
            m_dicInput = value
        End Set
    End Property

End Class
