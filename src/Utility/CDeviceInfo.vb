' Builds the choices for a search-key combo box, each item pairing a fixed code with text fetched
' from resources by key. The device's market area picks the set: the JPN area gets nine keys from
' Aa to RaWa ahead of the shared letter groups, and every other area gets only the letter groups
' Abc through Wxyz plus Other. A caller can ask for a leading NoSetting item with empty text, so
' that an unset choice can be offered.
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace Utility
    Public Class CDeviceInfo

        ''' <summary>
        ''' Returns a new untyped ArrayList on each call, so callers may change it and must cast its
        ''' items back to CComboBoxListItem. Item order is the display order. For example, a JPN
        ''' device with blnAddNoSetting True gives 1 + 9 + 9 = 19 items, and any other area with it
        ''' False gives 9.
        ''' </summary>
        Public Shared Function GetSearchKeyItemList(ByVal objDeviceInfo As CDevice,
                                                    ByVal blnAddNoSetting As Boolean) As ArrayList
            Dim lstSearchKeyList As New ArrayList
            With lstSearchKeyList
                ' NoSetting is added before any market-specific keys, so when requested it always
                ' sits at index 0.
                If blnAddNoSetting = True Then
                    .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("NoSetting", ""))
                End If
                ' objDeviceInfo must not be Nothing, since its market area is read here before any
                ' area keys are added.
                Dim enumMarketAreaType As DataObject.Device.Common.CEnumDefine.MarketAreaType _
                            = objDeviceInfo.WhatIsMyMarketArea()
                Select Case enumMarketAreaType
                    ' The nine keys Aa to RaWa come first, followed by the same nine letter-group
                    ' entries the other areas use, for eighteen in this branch.
                    Case DataObject.Device.Common.CEnumDefine.MarketAreaType.JPN
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Aa", Library.CResource.GetResource("SearchKey_Aa")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Ka", Library.CResource.GetResource("SearchKey_Ka")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Sa", Library.CResource.GetResource("SearchKey_Sa")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Ta", Library.CResource.GetResource("SearchKey_Ta")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Na", Library.CResource.GetResource("SearchKey_Na")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Ha", Library.CResource.GetResource("SearchKey_Ha")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Ma", Library.CResource.GetResource("SearchKey_Ma")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Ya", Library.CResource.GetResource("SearchKey_Ya")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("RaWa", Library.CResource.GetResource("SearchKey_RaWa")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Abc", Library.CResource.GetResource("SearchKey_Abc")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Def", Library.CResource.GetResource("SearchKey_Def")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Ghi", Library.CResource.GetResource("SearchKey_Ghi")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Jkl", Library.CResource.GetResource("SearchKey_Jkl")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Mno", Library.CResource.GetResource("SearchKey_Mno")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Pqrs", Library.CResource.GetResource("SearchKey_Prqs")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Tuv", Library.CResource.GetResource("SearchKey_Tuv")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Wxyz", Library.CResource.GetResource("SearchKey_Wxyz")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Other", Library.CResource.GetResource("SearchKey_Other")))
                    ' Any market area other than JPN lands here, so an area without its own case
                    ' still gets the letter groups and Other.
                    Case Else
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Abc", Library.CResource.GetResource("SearchKey_Abc")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Def", Library.CResource.GetResource("SearchKey_Def")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Ghi", Library.CResource.GetResource("SearchKey_Ghi")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Jkl", Library.CResource.GetResource("SearchKey_Jkl")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Mno", Library.CResource.GetResource("SearchKey_Mno")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Pqrs", Library.CResource.GetResource("SearchKey_Prqs")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Tuv", Library.CResource.GetResource("SearchKey_Tuv")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Wxyz", Library.CResource.GetResource("SearchKey_Wxyz")))
                        .Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem("Other", Library.CResource.GetResource("SearchKey_Other")))
                End Select
            End With
            Return lstSearchKeyList

        End Function

    End Class
End Namespace
