' Collects the hardware addresses of network interfaces that are currently up into the public
' MAC_ADDR array, counting them in MAC_ADDR_CNT.
Imports System.Net.NetworkInformation
Module mod02MACADDR
    '*******************************************************************************
    '　MACADDRESS取得
    '*******************************************************************************
    Public MAC_ADDR() As String
    Public MAC_ADDR_CNT As Integer
    '===============================================================================
    Public Sub GET_MACADDR()
        Dim mcAddress As NetworkInterface
        Dim physicalAddress As PhysicalAddress
        Dim mcAddresses() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()

        ' Only the count is reset. A repeat call shrinks MAC_ADDR through ReDim Preserve, but when
        ' none are found the old array stays, so read MAC_ADDR_CNT entries rather than the array
        ' length.
        MAC_ADDR_CNT = 0

        For Each mcAddress In mcAddresses
            '有効なネットワークインタフェースの場合
            If mcAddress.OperationalStatus = OperationalStatus.Up Then
                Dim ipProps As IPInterfaceProperties = mcAddress.GetIPProperties()
                physicalAddress = mcAddress.GetPhysicalAddress()
                ' Interfaces with no hardware address, such as loopback, give an empty string and
                ' are skipped.
                If physicalAddress.ToString <> "" Then
                    ReDim Preserve MAC_ADDR(MAC_ADDR_CNT)   '配列追加
                    MAC_ADDR(MAC_ADDR_CNT) = physicalAddress.ToString
                    MAC_ADDR_CNT = MAC_ADDR_CNT + 1
                End If
            End If
        Next

    End Sub

End Module
