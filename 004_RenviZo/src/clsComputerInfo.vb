' Collects hardware and operating-system descriptions through WMI and hashes strings with MD5. The
' two private identifier overloads enumerate every instance of a WMI class and keep the first
' usable value of one property. The three-argument form considers only instances whose filter
' property reads True, and both return an empty string when nothing qualifies. The Friend methods
' concatenate such values into per-device strings, while winId queries Win32_OperatingSystem
' directly to add the architecture and install date.
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text


Namespace RenviZo
    Public Class clsComputerInfo
        ''' <summary>
        ''' Hex-encodes each hash byte as two lowercase digits, giving a 32-character string; for
        ''' example, byte 10 becomes "0a". Input is encoded as ASCII, so non-ASCII characters such
        ''' as Cyrillic become '?' before hashing.
        ''' </summary>
        Public Shared Function getMD5Hash(strToHash As String) As String
            Dim md5Obj As New MD5CryptoServiceProvider()
            Dim bytesToHash() As Byte = Encoding.ASCII.GetBytes(strToHash)
            bytesToHash = md5Obj.ComputeHash(bytesToHash)
            Dim strResult As String = ""
            For Each b As Byte In bytesToHash
                strResult += b.ToString("x2")
            Next
            Return strResult
        End Function

        Private Shared Function identifier(wmiClass As String, _
                             wmiProperty As String, _
                             wmiMustBeTrue As String) As String
            Dim result As String = ""
            Dim mc As ManagementClass = New ManagementClass(wmiClass)
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                ' Compares against "True", the ToString form of a Boolean True. The loop keeps
                ' going after a match, but later instances are ignored once result is non-empty.
                If mo(wmiMustBeTrue).ToString() = "True" Then
                    'Only get the first one
                    If result = "" Then
                        Try
                            ' A missing or null property throws here and is swallowed, leaving
                            ' result empty so a later matching instance can still supply the
                            ' value.
                            result = mo(wmiProperty).ToString()
                        Catch
                        End Try
                    End If
                End If
            Next
            Return result
        End Function

        Private Shared Function identifier(wmiClass As String, _
                             wmiProperty As String) As String
            Dim result As String = ""
            Dim mc As ManagementClass = New ManagementClass(wmiClass)
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                'Only get the first one
                If result = "" Then
                    Try
                        Dim ovalue As Object = mo(wmiProperty)
                        ' Null values are skipped rather than converted, so the first instance
                        ' with a non-null value wins. Continue For just moves to the next
                        ' instance, which the empty-result test then ignores.
                        If Not IsNothing(ovalue) Then
                            result = ovalue.ToString
                            Continue For
                        End If
                    Catch
                    End Try
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' Falls back from UniqueId to ProcessorId and then to Name or Manufacturer. MaxClockSpeed
        ''' is appended only on those last paths; for example, a Name followed by speed 2400 yields
        ''' the name with "2400" appended.
        ''' </summary>
        Friend Function cpuId() As String
            Dim retVal As String = identifier("Win32_Processor", "UniqueId")
            If retVal = "" Then
                retVal = identifier("Win32_Processor", "ProcessorId")
                If retVal = "" Then
                    retVal = identifier("Win32_Processor", "Name")
                    If retVal = "" Then
                        retVal = identifier("Win32_Processor", "Manufacturer")
                    End If
                    retVal += identifier("Win32_Processor", "MaxClockSpeed")
                End If
            End If
            Return retVal
        End Function

        Friend Function biosId() As String
            ' Concatenates six BIOS properties with no separator, and an empty property simply
            ' adds nothing. The nested Convert.ToString calls leave the string unchanged.
            Return Convert.ToString(Convert.ToString(Convert.ToString(Convert.ToString(identifier("Win32_BIOS", "Manufacturer") _
            + identifier("Win32_BIOS", "SMBIOSBIOSVersion")) + identifier("Win32_BIOS", "IdentificationCode")) _
            + identifier("Win32_BIOS", "SerialNumber")) + identifier("Win32_BIOS", "ReleaseDate")) + identifier("Win32_BIOS", "Version")
        End Function

        Friend Function diskId() As String
            Return Convert.ToString(Convert.ToString(identifier("Win32_DiskDrive", "Model") _
            + identifier("Win32_DiskDrive", "Manufacturer")) + identifier("Win32_DiskDrive", "Signature")) + identifier("Win32_DiskDrive", "TotalHeads")
        End Function

        Friend Function baseId() As String
            Return Convert.ToString(Convert.ToString(identifier("Win32_BaseBoard", "Model") _
            + identifier("Win32_BaseBoard", "Manufacturer")) + identifier("Win32_BaseBoard", "Name")) + identifier("Win32_BaseBoard", "SerialNumber")
        End Function

        Friend Function videoId() As String
            Return identifier("Win32_VideoController", "Name")
        End Function

        Friend Function macId() As String
            ' Returns the MAC address of the first adapter whose IPEnabled property reads True.
            Return identifier("Win32_NetworkAdapterConfiguration", "MACAddress", "IPEnabled")
        End Function

        Friend Function winId() As String
            Dim bit As String = If(Environment.Is64BitOperatingSystem, "64", "32") + "-разрядная"

            Dim Dt As Date
            Dim mos As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
            For Each os As ManagementObject In mos.Get()
                ' If several instances are returned, the last install date is kept; with none, Dt
                ' keeps Date's default value.
                Dt = Management.ManagementDateTimeConverter.ToDateTime(os("InstallDate"))
            Next
            ' No space precedes "InstallDate:", so it follows "-разрядная" directly, and the date
            ' is written as day.month.year hours:minutes:seconds.
            Return My.Computer.Info.OSFullName & " " & bit & "InstallDate: " & Dt.ToString("dd.MM.yyyy HH:mm:ss")
        End Function

    End Class
End Namespace
