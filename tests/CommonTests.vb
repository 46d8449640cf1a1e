''' <summary>
''' The device tree's node path (UTree), which FMain reads back into the device.
''' </summary>
Public Class CommonTests

    <Fact>
    Public Sub Tree_KeepsTheFullNodePath_AfterALanguageSwitch()
        Dim eDevice As CCommon.TDeviceDescription = TestInput.Device(CCommon.EFamilies.RoofVent, CCommon.ERoofVentDeviceTypes.RH)
        Using tvTree As New UTree()
            ' Energy, air handling and unit nodes, as FMain fills the tree.
            tvTree.Nodes.Add(New UTreeNode(True, False, eDevice))
            tvTree.Nodes(0).Nodes.Add(New UTreeNode(False, True, eDevice))
            tvTree.Nodes(0).Nodes(0).Nodes.Add(New UTreeNode(False, False, eDevice))
            tvTree.CurrentNode = CCommon.GetFullPath(eDevice.Energy, eDevice.AirHandling, eDevice.Family, eDevice.UnitType)

            tvTree.UpdateLanguage()

            Assert.Equal(tvTree.SelectedNode.FullPath, tvTree.CurrentNode)
            Assert.Equal(eDevice.UnitType, New CCommon.TDeviceDescription(tvTree.CurrentNode).UnitType)
        End Using
    End Sub

End Class
