''' <summary>
''' The Windows serial port calls and structures Form1 uses to talk to the unit.
''' </summary>
Module Kernel32

    ''' <summary>
    ''' Mirrors the Win32 DCB field for field; Sequential layout keeps the order the API reads, and
    ''' DCBlength is expected to hold the structure's size before SetCommState.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure DCB
        Public DCBlength As Integer
        Public BaudRate As Integer
        ''' <summary>
        ''' Win32 packs the binary, parity-check, flow-control and abort flags as single bits in
        ''' this one integer.
        ''' </summary>
        Public fBitFields As Integer
        Public wReserved As Short
        Public XonLim As Short
        Public XoffLim As Short
        Public ByteSize As Byte
        Public Parity As Byte
        Public StopBits As Byte
        Public XonChar As Byte
        Public XoffChar As Byte
        Public ErrorChar As Byte
        Public EofChar As Byte
        Public EvtChar As Byte
        Public wReserved1 As Short
    End Structure

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure COMMTIMEOUTS
        ''' <summary>
        ''' All five are in milliseconds; a total read limit is the multiplier times the bytes
        ''' requested plus the constant.
        ''' </summary>
        Public ReadIntervalTimeout As Integer
        Public ReadTotalTimeoutMultiplier As Integer
        Public ReadTotalTimeoutConstant As Integer
        Public WriteTotalTimeoutMultiplier As Integer
        Public WriteTotalTimeoutConstant As Integer
    End Structure

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure COMSTAT
        Public fBitFields As Integer
        ''' <summary>
        ''' Bytes received and not yet read, and bytes still waiting to be sent, as ClearCommError
        ''' reports them.
        ''' </summary>
        Public cbInQue As Integer
        Public cbOutQue As Integer
    End Structure

    ''' <summary>
    ''' The ANSI entry point; the handle comes back as a 32-bit integer, the type every other call
    ''' here takes.
    ''' </summary>
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As IntPtr) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Boolean
    ''' <summary>
    ''' A Declare with no charset marshals the string as ANSI bytes, so the count passed should
    ''' match the string's ANSI length.
    ''' </summary>
    Public Declare Function WriteFile Lib "kernel32" (ByVal hFile As Integer, ByVal lpBuffer As String, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    Public Declare Function ReadFile Lib "kernel32" (ByVal hFile As Integer, ByVal lpBuffer() As Byte, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    Public Declare Function SetCommState Lib "kernel32" (ByVal hFile As Integer, ByRef lpDCB As DCB) As Boolean
    Public Declare Function SetCommTimeouts Lib "kernel32" (ByVal hFile As Integer, ByRef lpCommTimeouts As COMMTIMEOUTS) As Boolean
    Public Declare Function ClearCommError Lib "kernel32" (ByVal hFile As Integer, ByRef lpErrors As Integer, ByRef lpStat As COMSTAT) As Boolean
    Public Declare Function PurgeComm Lib "kernel32" (ByVal hFile As Integer, ByVal dwFlags As Integer) As Boolean

End Module
