' Example: wakes a machine. Arguments: MAC [port [address]]; without an address the packet goes to 255.255.255.255.
Module Program

    Sub Main(ByVal p_astrArgs As String())
        Dim l_oClient As WakeOnLanClient
        If p_astrArgs.Length > 1 Then
            l_oClient = New WakeOnLanClient(Integer.Parse(p_astrArgs(1)))
        Else
            l_oClient = New WakeOnLanClient()
        End If
        If p_astrArgs.Length > 2 Then
            l_oClient.SetEndPoint(New IPEndPoint(IPAddress.Parse(p_astrArgs(2)), l_oClient.GetEndPoint().Port))
        End If
        l_oClient.ParseMacAddress(p_astrArgs(0))
        l_oClient.Send()

        Console.WriteLine("MAC:        " & l_oClient.FormatMacAddress())
        Console.WriteLine("End point:  " & l_oClient.GetEndPoint().ToString())
        Console.WriteLine("Bytes sent: " & l_oClient.GetLastSentBytes())
        Console.WriteLine("Packet:     " & l_oClient.GetLastStatus())
    End Sub

End Module
