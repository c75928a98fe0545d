Option Explicit On
Option Infer Off

Imports System.IO.Ports

Public Class frmMain
    Dim m_Pod As EasyPOD.MW_EasyPOD
    Dim lResult As Long
    Dim lReturn As Long


    Private Sub btnGetUID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetUID.Click

        'Send Read Config Block Request [02 02 01 01]
        Dim bConfigBlk As Byte() = {&H2, &H2, &H1, &H1}
        Dim nConfigLen As Integer = bConfigBlk.Length
        ' Upper bound 20 gives 21 bytes, one more than ReadData is asked for.
        Dim bConfigResp(20) As Byte

        'Connect to Device
        m_Pod.VID = &HE6A
        m_Pod.PID = &H317
        lResult = EasyPOD.ConnectPOD(m_Pod, 1)

        'Clear PC Buffer
        lResult = EasyPOD.ClearPODBuffer(m_Pod)
        ' Only a nonzero buffer-clear result is treated as no reader connected.
        If lResult <> 0 Then
            'Connect Fail
            MsgBox("Not connected yet", MsgBoxStyle.Critical)
        Else
            'TimeOut Period
            m_Pod.ReadTimeOut = 200
            m_Pod.WriteTimeOut = 200

            'Send Command to Device
            lResult = EasyPOD.WriteData(m_Pod, bConfigBlk(0), nConfigLen, lReturn)

            'Read Response
            If lResult = 0 Then lResult = EasyPOD.ReadData(m_Pod, bConfigResp(0), 20, lReturn)

            ' A failed write or read, or a reply too short to hold the UID, is no UID.
            If lResult <> 0 OrElse lReturn < 8 Then
                MsgBox("No response", MsgBoxStyle.Critical)
            Else
                'Convert and Show in Hex
                txbGetUIDh.Text = EasyPOD.ByteToHex(bConfigResp)

                'Convert and Show in Dec
                Dim UID As UInt32
                ' Reads bytes 4 to 7 of the response in the machine's byte order, little-endian on
                ' Windows: bytes 01 02 03 04 give &H04030201, shown as 67305985.
                UID = BitConverter.ToUInt32(bConfigResp, 4)
                txbGetUIDd.Text = UID
            End If
        End If

        'Disconnet POD
        lReturn = EasyPOD.DisconnectPOD(m_Pod)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
