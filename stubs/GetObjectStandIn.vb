''' <summary>
''' Stand-in for Visual Basic's GetObject off Windows, where the "winmgmts:" (WMI) moniker the port
''' search uses cannot be created. Built into the program on non-Windows machines only: as a module
''' of the program's namespace it comes before Microsoft.VisualBasic's GetObject in Form1.
''' The WMI object it gives lists, for "Select * from Win32_SerialPort", the ports the unit
''' stand-in (kernel32.c) serves: UNIT_STUB_PORTS, comma-separated, default COM3.
''' Every other call hands on to Microsoft.VisualBasic's GetObject.
''' </summary>
Module GetObjectStandIn

    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
            Return New WmiService()
        End If
        Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
    End Function

    Public Class WmiService
        Public Function ExecQuery(ByVal query As String) As Object
            If Not query.EndsWith("from Win32_SerialPort", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException(query)
            End If
            Dim ports As String = Environment.GetEnvironmentVariable("UNIT_STUB_PORTS")
            If String.IsNullOrEmpty(ports) Then ports = "COM3"
            Dim items As New List(Of SerialPort)
            For Each name As String In ports.Split(","c)
                If name.Trim() <> "" Then items.Add(New SerialPort With {.DeviceID = name.Trim()})
            Next
            Return items
        End Function
    End Class

    Public Class SerialPort
        Public Property DeviceID As String
    End Class

End Module
