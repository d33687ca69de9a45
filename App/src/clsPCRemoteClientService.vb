Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

Friend Module CipherModule

    Public NotInheritable Class AesStringCipher
        Friend Shared PassPhraseSuffix As String = String.Empty
        Private Shared strPassPhrase As String = "<pass-phrase>"
        Private Shared strReserved As String = "<reserved>"
        Private Shared iPasswordIterations As Integer = 100
        Private Shared strInitVector As String = "<init-vector-16>"
        Private Shared iKeySize As Integer = 256
        Private Shared strSaltValue As String = "<salt-value>"

        <DebuggerStepThrough()>
        Friend Shared Function Encrypt(a_strInputText As String, a_bIncludePassword As Boolean) As String
            Dim l_strRet As String = String.Empty
            Try
                Dim l_btInitVectorBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(strInitVector)
                Dim l_btSaltValueBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(strSaltValue)
                Dim l_btPlainTextBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(a_strInputText)
                Dim l_objPassword As Rfc2898DeriveBytes
                If a_bIncludePassword = True Then
                    l_objPassword = New Rfc2898DeriveBytes(strPassPhrase, l_btSaltValueBytes, iPasswordIterations)
                Else
                    l_objPassword = New Rfc2898DeriveBytes(strPassPhrase + PassPhraseSuffix, l_btSaltValueBytes, iPasswordIterations)
                End If
                Dim l_iKeyBytesSize As Integer = iKeySize / 8
                Dim l_btKeyBytes As Byte() = l_objPassword.GetBytes(l_iKeyBytesSize)
                Dim l_objSymmetricKey As New RijndaelManaged()
                l_objSymmetricKey.Mode = CipherMode.CBC
                Dim l_objEncryptor As ICryptoTransform = l_objSymmetricKey.CreateEncryptor(l_btKeyBytes, l_btInitVectorBytes)
                Dim l_objMemoryStream As New MemoryStream()
                Dim l_objCryptoStream As New CryptoStream(l_objMemoryStream, l_objEncryptor, CryptoStreamMode.Write)
                l_objCryptoStream.Write(l_btPlainTextBytes, 0, l_btPlainTextBytes.Length)
                l_objCryptoStream.FlushFinalBlock()
                Dim l_btCipherTextBytes As Byte() = l_objMemoryStream.ToArray()
                l_objMemoryStream.Close()
                l_objCryptoStream.Close()
                l_strRet = Convert.ToBase64String(l_btCipherTextBytes)
            Catch ex As Exception
                l_strRet = String.Empty
            End Try
            Return l_strRet
        End Function

        <DebuggerStepThrough()>
        Friend Shared Function Decrypt(a_strInputText As String, a_bIncludePassword As Boolean) As String
            Dim l_strRet As String = String.Empty
            Try
                Dim l_btInitVectorBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(strInitVector)
                Dim l_btSaltValueBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(strSaltValue)
                Dim l_btCipherTextBytes As Byte() = Convert.FromBase64String(a_strInputText)
                Dim l_objPassword As Rfc2898DeriveBytes
                If a_bIncludePassword = True Then
                    l_objPassword = New Rfc2898DeriveBytes(strPassPhrase, l_btSaltValueBytes, iPasswordIterations)
                Else
                    l_objPassword = New Rfc2898DeriveBytes(strPassPhrase + PassPhraseSuffix, l_btSaltValueBytes, iPasswordIterations)
                End If
                Dim l_iKeyBytesSize As Integer = iKeySize / 8
                Dim l_btKeyBytes As Byte() = l_objPassword.GetBytes(l_iKeyBytesSize)
                Dim l_objSymmetricKey As New RijndaelManaged()
                l_objSymmetricKey.Mode = CipherMode.CBC
                Dim l_objDecryptor As ICryptoTransform = l_objSymmetricKey.CreateDecryptor(l_btKeyBytes, l_btInitVectorBytes)
                Dim l_objMemoryStream As New MemoryStream(l_btCipherTextBytes)
                Dim l_objCryptoStream As New CryptoStream(l_objMemoryStream, l_objDecryptor, CryptoStreamMode.Read)
                Dim l_btPlainTextBytes As Byte() = New Byte(l_btCipherTextBytes.Length) {}
                Dim l_iDecryptedByteCount As Integer = l_objCryptoStream.Read(l_btPlainTextBytes, 0, l_btPlainTextBytes.Length)
                l_objMemoryStream.Close()
                l_objCryptoStream.Close()
                l_strRet = Encoding.UTF8.GetString(l_btPlainTextBytes, 0, l_iDecryptedByteCount)
            Catch ex As Exception
                l_strRet = String.Empty
            End Try
            Return l_strRet
        End Function
    End Class

End Module

Public NotInheritable Class WakeOnLanClient

    Private m_oIPEndPoint As IPEndPoint
    Private m_abyMacAddress As Byte()
    Private m_intSendResult As Integer = 0
    Private m_stTraceInfo As String

    Public Sub New()
        m_oIPEndPoint = New IPEndPoint(IPAddress.Broadcast, 7)
    End Sub

    Public Sub New(ByVal p_intRemotePort As Integer)
        If (p_intRemotePort >= IPEndPoint.MinPort) AndAlso (p_intRemotePort < IPEndPoint.MaxPort) Then
            m_oIPEndPoint = New IPEndPoint(IPAddress.Broadcast, p_intRemotePort)
        Else
            m_oIPEndPoint = New IPEndPoint(IPAddress.Broadcast, 7)
        End If
    End Sub

    Public Function GetEndPoint() As IPEndPoint
        Return m_oIPEndPoint
    End Function

    Public Sub SetEndPoint(ByVal p_oIPEndPoint As IPEndPoint)
        m_oIPEndPoint = p_oIPEndPoint
    End Sub

    Public Function FormatMacAddress() As String
        Dim oSB As New StringBuilder()
        Dim byMac As Byte

        For Each byMac In m_abyMacAddress
            oSB.Append("-"c)
            oSB.Append(byMac.ToString("X2"))
        Next

        Return oSB.ToString().Substring(1)
    End Function

    Public Sub ParseMacAddress(ByVal p_strMacAddress As String)
        Dim l_strEach As String
        Dim l_abyMacBytes As Byte() = Nothing

        For Each l_strEach In p_strMacAddress.Split("-"c)
            If l_abyMacBytes Is Nothing Then
                ReDim l_abyMacBytes(0)
            Else
                ReDim Preserve l_abyMacBytes(l_abyMacBytes.GetUpperBound(0) + 1)
            End If
            l_abyMacBytes(l_abyMacBytes.GetUpperBound(0)) = Byte.Parse(l_strEach, Globalization.NumberStyles.HexNumber)
        Next
        m_abyMacAddress = l_abyMacBytes
    End Sub

    Public Function GetLastSentBytes() As Integer
        Return m_intSendResult
    End Function

    Public Function GetLastStatus() As String
        Return m_stTraceInfo
    End Function

    Public Function BuildMagicPacket(ByVal p_abyInputData As Byte()) As Byte()
        Dim l_oSB As New StringBuilder()
        Dim l_abyMagicPacket As Byte()
        Try

            ReDim l_abyMagicPacket(102)
            Dim l_intIndex As Integer = 0
            For l_intIndex = 0 To 5
                l_abyMagicPacket(l_intIndex) = Byte.Parse("FF", Globalization.NumberStyles.HexNumber)
            Next l_intIndex

            Dim l_intRowIndex As Integer
            For l_intRowIndex = 0 To 15
                For l_intIndex = 0 To 5
                    l_abyMagicPacket(6 + (l_intRowIndex * 6) + l_intIndex) = p_abyInputData(l_intIndex)
                Next l_intIndex
            Next l_intRowIndex

            Dim l_byEach As Byte
            For Each l_byEach In l_abyMagicPacket
                l_oSB.Append("-"c)
                l_oSB.Append(l_byEach.ToString("X2"))
            Next
            m_stTraceInfo = l_oSB.ToString().Substring(1)

        Catch l_ex As Exception
            m_stTraceInfo = "Error: " + l_ex.ToString()
        End Try

        Return l_abyMagicPacket
    End Function

    Public Function SendPacket(ByVal p_abyMessage As Byte(), ByVal p_oIPEndPoint As IPEndPoint) As Integer
        Dim l_intRet As Integer
        If (p_abyMessage IsNot Nothing) AndAlso (p_oIPEndPoint IsNot Nothing) Then

            Dim oSocket As Socket
            oSocket = New Socket(p_oIPEndPoint.AddressFamily, SocketType.Dgram, ProtocolType.Udp)
            oSocket.EnableBroadcast = True
            oSocket.Connect(p_oIPEndPoint)

            l_intRet = oSocket.Send(p_abyMessage, 0, p_abyMessage.Length, SocketFlags.None)
            oSocket.Close()
        Else
            l_intRet = 0
        End If

        Return l_intRet
    End Function

    Public Sub Send()
        m_intSendResult = SendPacket(BuildMagicPacket(m_abyMacAddress), m_oIPEndPoint)
    End Sub
End Class
