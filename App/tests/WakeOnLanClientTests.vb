Public Class WakeOnLanClientTests

    <Fact>
    Public Sub SendDeliversTheMagicPacketToTheEndPoint()
        Using l_oListener As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            l_oListener.Client.ReceiveTimeout = 5000
            Dim l_oClient As New WakeOnLanClient()
            l_oClient.SetEndPoint(CType(l_oListener.Client.LocalEndPoint, IPEndPoint))
            l_oClient.ParseMacAddress("01-23-45-67-89-AB")
            l_oClient.Send()

            Dim l_oFrom As IPEndPoint = Nothing
            Dim l_abyReceived As Byte() = l_oListener.Receive(l_oFrom)
            Assert.Equal(l_abyReceived.Length, l_oClient.GetLastSentBytes())
            Assert.Equal({&HFF, &HFF, &HFF, &HFF, &HFF, &HFF}, l_abyReceived.Take(6).ToArray())
            For l_intRowIndex As Integer = 0 To 15
                Assert.Equal({&H1, &H23, &H45, &H67, &H89, &HAB}, l_abyReceived.Skip(6 + l_intRowIndex * 6).Take(6).ToArray())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ErrorPathsSendNothingAndReportTheError()
        Dim l_oClient As New WakeOnLanClient()
        Assert.Equal(0, l_oClient.SendPacket(Nothing, New IPEndPoint(IPAddress.Loopback, 9)))
        l_oClient.BuildMagicPacket(New Byte() {1, 35, 69})
        Assert.StartsWith("Error: ", l_oClient.GetLastStatus())
    End Sub

End Class
