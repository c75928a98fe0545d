' Stand-in for the EasyPOD USB library of the RD200 card reader, a Windows DLL for a device
' that can't be had here. One reader stands behind it: the environment variable RD200_UID holds
' the UID of the card on it as hex bytes; unset or empty, no reader is plugged in.
Public Module EasyPOD

    Public Structure MW_EasyPOD
        Public VID As Integer
        Public PID As Integer
        Public ReadTimeOut As Integer
        Public WriteTimeOut As Integer
        Friend Connected As Boolean
        Friend Reply As Byte()
    End Structure

    ' Copies Length bytes onward from Source to Destination, each given as its first byte.
    Private Declare Sub CopyMemory Lib "libc" Alias "memcpy" (ByRef Destination As Byte, ByRef Source As Byte, ByVal Length As IntPtr)

    Public Function ConnectPOD(ByRef pEasyPOD As MW_EasyPOD, ByVal Index As Long) As Long
        pEasyPOD.Connected = Environment.GetEnvironmentVariable("RD200_UID") <> "" AndAlso
            pEasyPOD.VID = &HE6A AndAlso pEasyPOD.PID = &H317 AndAlso Index = 1
        Return If(pEasyPOD.Connected, 0, 1)
    End Function

    Public Function ClearPODBuffer(ByRef pEasyPOD As MW_EasyPOD) As Long
        pEasyPOD.Reply = Nothing
        Return If(pEasyPOD.Connected, 0, 1)
    End Function

    Public Function WriteData(ByRef pEasyPOD As MW_EasyPOD, ByRef Buffer As Byte, ByRef Count As Long, ByRef Written As Long) As Long
        Dim Request(CInt(Count) - 1) As Byte
        CopyMemory(Request(0), Buffer, New IntPtr(Count))
        Written = Count
        pEasyPOD.Reply = Nothing
        If ByteToHex(Request) = "02020101" Then
            Dim Uid As String = Environment.GetEnvironmentVariable("RD200_UID")
            Dim Reply(3 + Uid.Length \ 2) As Byte
            Array.Copy(Request, Reply, 4)
            For i As Integer = 0 To Uid.Length \ 2 - 1
                Reply(4 + i) = Convert.ToByte(Uid.Substring(2 * i, 2), 16)
            Next
            pEasyPOD.Reply = Reply
        End If
        Return 0
    End Function

    Public Function ReadData(ByRef pEasyPOD As MW_EasyPOD, ByRef Buffer As Byte, ByRef Count As Long, ByRef Read As Long) As Long
        Read = 0
        If pEasyPOD.Reply IsNot Nothing Then
            Read = Math.Min(Count, pEasyPOD.Reply.Length)
            CopyMemory(Buffer, pEasyPOD.Reply(0), New IntPtr(Read))
            pEasyPOD.Reply = Nothing
        End If
        Return 0
    End Function

    Public Function DisconnectPOD(ByRef pEasyPOD As MW_EasyPOD) As Long
        pEasyPOD.Connected = False
        pEasyPOD.Reply = Nothing
        Return 0
    End Function

    Public Function ByteToHex(ByVal Bytes As Byte()) As String
        Return BitConverter.ToString(Bytes).Replace("-", "")
    End Function
End Module
