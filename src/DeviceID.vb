''' <summary>
''' Reads the device identifier through KernelIoControl and returns it as uppercase hex in two runs
''' joined by a hyphen. It returns an empty string on any failure other than a too-small buffer.
''' </summary>
Public Class DeviceID

    Declare Function KernelIoControl Lib "CoreDll.dll" (ByVal dwIoControlCode As Int32, ByVal lpInBuf As IntPtr, _
    ByVal nInBufSize As Int32, ByVal lpOutBuf As Byte(), ByVal nOutBufSize As Int32, _
    ByRef lpBytesReturned As Int32) As Boolean
    Private Const ERROR_NOT_SUPPORTED As Int32 = 50
    Private Const ERROR_INSUFFICIENT_BUFFER As Int32 = 122
    Private Shared METHOD_BUFFERED As Int32 = 0
    Private Shared FILE_ANY_ACCESS As Int32 = 0
    Private Shared FILE_DEVICE_HAL As Int32 = &H101
    ''' <summary>
    ''' Packs the fields as the CTL_CODE layout does, with multiplication by powers of two standing
    ''' in for shifts: device type at bit 16, access at bit 14, function 21 at bit 2, and the method
    ''' in the low bits.
    ''' </summary>
    Private Shared IOCTL_HAL_GET_DEVICEID As Int32 = _
       (((FILE_DEVICE_HAL) * (CType(2 ^ 16, Int32))) Or ((FILE_ANY_ACCESS) * (CType(2 ^ 14, Int32))) Or _
       ((21) * (CType(2 ^ 2, Int32))) Or (METHOD_BUFFERED))

    Public Function GetDeviceIDApp() As String

        Dim monID As New DeviceID
        Return monID.GetDeviceID
    End Function

    Public Function GetDeviceID() As String

        Dim OutputBuffer(19) As Byte
        Dim bSucceed As Boolean = False
        Dim lOutBytes As Int32
        Dim nOutBufferSize As Int32
        Dim dwPresetID As Int32
        Dim dwPlatformID, dwDeviceIDOffset, dwDeviceIDSize As Int32
        Dim dwLastError As Integer
        Dim strTmp As System.Text.StringBuilder
        Dim nPtr As Int32

        nOutBufferSize = OutputBuffer.Length
        ' The buffer's own length goes into its first four bytes before the call.
        BitConverter.GetBytes(nOutBufferSize).CopyTo(OutputBuffer, 0)
        lOutBytes = 0
        While Not bSucceed
            If KernelIoControl(IOCTL_HAL_GET_DEVICEID, IntPtr.Zero, _
                               0, OutputBuffer, nOutBufferSize, _
                               lOutBytes) Then
                bSucceed = True
            Else
                dwLastError = Runtime.InteropServices.Marshal.GetLastWin32Error()
                Select Case dwLastError
                    Case ERROR_NOT_SUPPORTED
                        Return ""

                    Case ERROR_INSUFFICIENT_BUFFER
                        ' The needed size is read back from the first four bytes, the buffer is
                        ' reallocated and the size rewritten, and the loop retries.
                        nOutBufferSize = BitConverter.ToInt32(OutputBuffer, 0)
                        ReDim OutputBuffer(nOutBufferSize)
                        BitConverter.GetBytes(nOutBufferSize).CopyTo(OutputBuffer, 0)

                    Case Else
                        Return ""
                End Select
            End If
        End While
        ' Header Int32s at bytes 4 and 8 give the start and length of the first run; the second
        ' run starts at dwPresetID and spans dwPlatformID bytes.
        dwDeviceIDOffset = BitConverter.ToInt32(OutputBuffer, 4)
        dwDeviceIDSize = BitConverter.ToInt32(OutputBuffer, 8)
        dwPresetID = BitConverter.ToInt32(OutputBuffer, 12)
        dwPlatformID = BitConverter.ToInt32(OutputBuffer, 16)
        strTmp = New System.Text.StringBuilder()

        ' Concaténer les 2 parties en 1
        For nPtr = dwDeviceIDOffset To dwDeviceIDOffset + dwDeviceIDSize - 1
            ' Each byte becomes two hex digits, so bytes 0A and 1B give "0A1B".
            strTmp.Append(String.Format("{0:X2}", OutputBuffer(nPtr)))
        Next
        strTmp.Append("-")
        For nPtr = dwPresetID To dwPresetID + dwPlatformID - 1
            strTmp.Append(String.Format("{0:X2}", OutputBuffer(nPtr)))
        Next
        Return strTmp.ToString()
    End Function

End Class
