' Builds a per-machine identifier from WMI data and the local account domain SID. GetMachineId
' reads one value each from the processor, IDE controller and BIOS classes, hex-encodes their
' lowercased concatenation, fixes that at 50 characters, then appends GetSID's result. A WMI
' failure on the processor query shows a message and ends the program.
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security.Principal
Imports System.Management

Module MachineId
    ' To get the computer Machine Id

    Function GetMachineId() As String
        Dim cpu As String = Nothing
        Dim MOS As ManagementClass = Nothing
        Dim MOC As ManagementObjectCollection = Nothing

        Try
            ' Get Processor ID - This ID does not change when other hardware changes (except for the actual processor)
            MOS = New ManagementClass("Win32_processor")
            MOC = MOS.GetInstances
        Catch ex As Exception
            MsgBox("There is an error in the 'Windows Management Instrumentation'" & Chr(13) & Chr(13) & "Error: " & ex.Message & Chr(13) & Chr(13) & "Unable to register this computer!", MsgBoxStyle.OkOnly, Application.ProductName)
            End
        End Try

        ' Within one instance, each readable property overwrites the one before it, so
        ' MaxClockSpeed is kept over ProcessorID when both read. The loop stops at the first
        ' instance where any of the three could be read.
        For Each MO As ManagementObject In MOC
            Try : cpu = MO.Properties("ProcessorID").Value.ToString() : Catch ex As Exception : End Try
            Try : cpu = MO.Properties("SocketDesignation").Value.ToString() : Catch ex As Exception : End Try
            Try : cpu = MO.Properties("MaxClockSpeed").Value.ToString() : Catch ex As Exception : End Try
            If cpu IsNot Nothing Then Exit For
        Next
        If cpu Is Nothing Then cpu = ""

        ' Get IDE controller info

        Dim driveLetter As String = Nothing

        ' Unlike the processor query, this query and the BIOS query are not wrapped in a Try, so a
        ' WMI failure here propagates to the caller.
        MOS = New ManagementClass("Win32_IDEController")
        MOC = MOS.GetInstances

        For Each MO As ManagementObject In MOC
            Try : driveLetter = MO.Properties("DeviceId").Value.ToString() : Catch ex As Exception : End Try
            Try : driveLetter = MO.Properties("Manufacturer").Value.ToString() : Catch ex As Exception : End Try
            Try : driveLetter = MO.Properties("Caption").Value.ToString() : Catch ex As Exception : End Try
            If driveLetter IsNot Nothing Then Exit For
        Next
        If driveLetter Is Nothing Then driveLetter = ""

        ' get BIOS info (with a bit of Luck this remains unchanged, but it may change (Upgrade))

        Dim biosid As String = Nothing
        MOS = New ManagementClass("Win32_BIOS")
        MOC = MOS.GetInstances

        For Each MO As ManagementObject In MOC
            Try : biosid = MO.Properties("Description").Value.ToString() : Catch ex As Exception : End Try
            Try : biosid = MO.Properties("Manufacturer").Value.ToString() : Catch ex As Exception : End Try
            Try : biosid = MO.Properties("Name").Value.ToString() : Catch ex As Exception : End Try

            If biosid IsNot Nothing Then Exit For
        Next

        If biosid Is Nothing Then biosid = ""

        'Combine the machine info
        Dim bytes() As Byte = System.Text.Encoding.Default.GetBytes((cpu + driveLetter + biosid).ToLower.Substring(0, (driveLetter + cpu + biosid).Length))
        'Create Hexadecimal String
        Dim result As String = ""
        ' Each byte is written as hex without padding, so bytes below 16 give one digit; for
        ' example byte 10 gives "A" and byte 97 gives "61".
        For Each b As Byte In bytes
            result &= b.ToString("X")
        Next

        ' Substring throws when result is shorter than 50 characters, and the catch pads it with
        ' "e" instead. For example, 30 hex digits get 20 "e"s, so this part is always exactly 50
        ' characters.
        Try
            result = result.Substring(0, 50) ' Maximum 50 characters
        Catch ex As Exception
            result = result.PadRight(50, "e") ' Fill with "e"s if string is short
        End Try

        MOS.Dispose() : MOC.Dispose()

        Return result & GetSID()
    End Function
    Public Function GetSID() As String
        Dim objUser As New System.DirectoryServices.DirectoryEntry(String.Format("WinNT://{0},Computer", Environment.MachineName))
        ' Takes the objectSID bytes of the first child entry under the local computer's WinNT
        ' directory entry. It returns only the account domain part of that SID, without the final
        ' relative identifier.
        Dim propSID As SecurityIdentifier = New SecurityIdentifier(DirectCast(objUser.Children.Cast(Of System.DirectoryServices.DirectoryEntry)().First().InvokeGet("objectSID"), Byte()), 0)
        Return propSID.AccountDomainSid.ToString()
    End Function
End Module
