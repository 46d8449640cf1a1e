''' <summary>
''' The device paths the tree shows and FMain reads back (CCommon.GetFullPath, TDeviceDescription).
''' </summary>
Public Class CommonTests

    <Fact>
    Public Sub EveryDevice_ComesBackFromItsTreePath()
        For Each eDevice As CCommon.TDeviceDescription In CCommon.DEVICES
            Dim eRead As New CCommon.TDeviceDescription(CCommon.GetFullPath(eDevice.Energy, eDevice.AirHandling, eDevice.Family, eDevice.UnitType))
            Assert.True(eRead.Valid, eDevice.Description)
            Assert.Equal({eDevice.Family, eDevice.UnitType}, {CInt(eRead.Family), eRead.UnitType})
        Next
    End Sub

End Class
