Imports System.Net.NetworkInformation

' Obtiene la licencia de esta pc (mLicPc, seis dígitos) de la dirección física (MAC) de su
' primera tarjeta de red.
Public Class claseLeerLicMacAdr

    Public Sub Leer_LicenciaMac()
        Dim lngSuma As Long = 0
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            Dim bytMac() As Byte = nic.GetPhysicalAddress().GetAddressBytes()
            If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback And bytMac.Length > 0 Then
                For intI As Integer = 0 To bytMac.Length - 1
                    lngSuma = lngSuma * 31 + bytMac(intI)
                Next
                Exit For
            End If
        Next
        mLicPc = Format(lngSuma Mod 1000000, "000000")
    End Sub

End Class
