' Stand-in for WMI (System.Management: ManagementObjectSearcher, ManagementObjectCollection,
' ManagementObject, PropertyData), which throws NotImplementedException under Mono.
' Answers "select * from Win32_..." for the classes below from this machine's own facts
' (Environment, /proc, /etc/machine-id, mounted drives); other classes have no instance here.
Namespace Global.System.Management

    Public Class PropertyData
        Private mName As String
        Private mValue As Object
        Friend Sub New(ByVal name As String, ByVal value As Object)
            mName = name
            mValue = value
        End Sub
        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property
        Public ReadOnly Property Value() As Object
            Get
                Return mValue
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Implements IDisposable
        Private mPath As String
        Private mProperties As New Collections.Generic.List(Of PropertyData)

        Friend Sub New(ByVal path As String)
            mPath = path
        End Sub

        Friend Sub Add(ByVal name As String, ByVal value As Object)
            ' A null value leaves the property out, so Properties and Item do not show it, whereas
            ' real WMI lists every property of the class, null or not.
            If value IsNot Nothing Then mProperties.Add(New PropertyData(name, value))
        End Sub

        Public ReadOnly Property Properties() As Collections.Generic.List(Of PropertyData)
            Get
                Return mProperties
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                For Each p As PropertyData In mProperties
                    If String.Compare(p.Name, propertyName, True) = 0 Then Return p.Value
                Next
                ' An unknown property name gives Nothing here, whereas the real indexer throws
                ' ManagementException.
                Return Nothing
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return mPath
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements Collections.IEnumerable, IDisposable
        Private mItems As New Collections.Generic.List(Of ManagementObject)

        Friend Sub Add(ByVal o As ManagementObject)
            mItems.Add(o)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private mClass As String

        Public Sub New(ByVal queryString As String)
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(queryString, "\bfrom\s+(\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Only the class after FROM is read. The select list and any WHERE clause are ignored,
            ' so every instance is returned. A bad query throws ArgumentException here at once,
            ' rather than a ManagementException when the results are fetched.
            If Not m.Success Then Throw New ArgumentException("Invalid query: " & queryString)
            mClass = m.Groups(1).Value
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim c As New ManagementObjectCollection
            Dim host As String = Environment.MachineName
            Dim o As ManagementObject
            ' A class not listed here yields an empty collection, whereas real WMI reports an
            ' invalid class with a ManagementException.
            Select Case mClass.ToLowerInvariant()
                Case "win32_operatingsystem"
                    o = New ManagementObject("\\" & host & "\root\cimv2:Win32_OperatingSystem=@")
                    o.Add("Caption", OsName())
                    o.Add("Version", Environment.OSVersion.Version.ToString())
                    o.Add("CSName", host)
                    o.Add("RegisteredUser", Environment.UserName)
                    ' Organization is always empty here.
                    o.Add("Organization", "")
                    o.Add("SerialNumber", ReadText("/etc/machine-id"))
                    o.Add("OSArchitecture", If(Environment.Is64BitOperatingSystem, "64-bit", "32-bit"))
                    o.Add("SystemDirectory", Environment.SystemDirectory)
                    o.Add("TotalVisibleMemorySize", MemInfo("MemTotal"))
                    o.Add("FreePhysicalMemory", MemInfo("MemAvailable"))
                    c.Add(o)
                Case "win32_computersystem"
                    o = New ManagementObject("\\" & host & "\root\cimv2:Win32_ComputerSystem.Name=""" & host & """")
                    o.Add("Name", host)
                    o.Add("UserName", Environment.UserDomainName & "\" & Environment.UserName)
                    o.Add("NumberOfLogicalProcessors", Environment.ProcessorCount)
                    o.Add("Manufacturer", ReadText("/sys/class/dmi/id/sys_vendor"))
                    o.Add("Model", ReadText("/sys/class/dmi/id/product_name"))
                    Dim kb As Object = MemInfo("MemTotal")
                    If kb IsNot Nothing Then o.Add("TotalPhysicalMemory", CULng(kb) * 1024UL)
                    c.Add(o)
                Case "win32_processor"
                    ' There is always one processor instance holding all logical processors, while
                    ' real WMI returns one instance per physical processor.
                    o = New ManagementObject("\\" & host & "\root\cimv2:Win32_Processor.DeviceID=""CPU0""")
                    o.Add("DeviceID", "CPU0")
                    o.Add("Name", CpuInfo("model name"))
                    o.Add("Manufacturer", CpuInfo("vendor_id"))
                    o.Add("NumberOfLogicalProcessors", Environment.ProcessorCount)
                    o.Add("SystemName", host)
                    c.Add(o)
                Case "win32_logicaldisk"
                    For Each d As IO.DriveInfo In IO.DriveInfo.GetDrives()
                        Try
                            If d.IsReady AndAlso d.DriveType = IO.DriveType.Fixed Then
                                ' DeviceID is the mount path from DriveInfo.Name, such as "/", not
                                ' a drive letter like "C:".
                                o = New ManagementObject("\\" & host & "\root\cimv2:Win32_LogicalDisk.DeviceID=""" & d.Name & """")
                                o.Add("DeviceID", d.Name)
                                o.Add("SystemName", host)
                                o.Add("FileSystem", d.DriveFormat)
                                o.Add("Size", CULng(d.TotalSize))
                                o.Add("FreeSpace", CULng(d.TotalFreeSpace))
                                o.Add("VolumeName", d.VolumeLabel)
                                o.Add("DriveType", 3)
                                c.Add(o)
                            End If
                        Catch
                        End Try
                    Next
                Case "win32_environment"
                    For Each e As Collections.DictionaryEntry In Environment.GetEnvironmentVariables()
                        o = New ManagementObject("\\" & host & "\root\cimv2:Win32_Environment.Name=""" & CStr(e.Key) & """")
                        o.Add("Name", CStr(e.Key))
                        o.Add("VariableValue", CStr(e.Value))
                        o.Add("UserName", Environment.UserName)
                        c.Add(o)
                    Next
                Case "win32_timezone"
                    o = New ManagementObject("\\" & host & "\root\cimv2:Win32_TimeZone")
                    o.Add("Caption", TimeZoneInfo.Local.DisplayName)
                    o.Add("StandardName", TimeZoneInfo.Local.StandardName)
                    o.Add("Bias", CInt(TimeZoneInfo.Local.BaseUtcOffset.TotalMinutes))
                    c.Add(o)
                Case "win32_process"
                    For Each p As Diagnostics.Process In Diagnostics.Process.GetProcesses()
                        o = New ManagementObject("\\" & host & "\root\cimv2:Win32_Process.Handle=""" & p.Id & """")
                        o.Add("ProcessId", p.Id)
                        Try
                            o.Add("Name", p.ProcessName)
                        Catch
                        End Try
                        c.Add(o)
                    Next
            End Select
            Return c
        End Function

        Private Shared Function ReadText(ByVal path As String) As String
            Try
                If IO.File.Exists(path) Then Return IO.File.ReadAllText(path).Trim()
            Catch
            End Try
            Return Nothing
        End Function

        ' The value of the first "key : value" line of /proc/cpuinfo.
        Private Shared Function CpuInfo(ByVal key As String) As String
            Dim s As String = ReadText("/proc/cpuinfo")
            If s Is Nothing Then Return Nothing
            For Each line As String In s.Split(ControlChars.Lf)
                Dim i As Integer = line.IndexOf(":"c)
                If i > 0 AndAlso line.Substring(0, i).Trim() = key Then Return line.Substring(i + 1).Trim()
            Next
            Return Nothing
        End Function

        ' A /proc/meminfo entry in kB.
        Private Shared Function MemInfo(ByVal key As String) As Object
            Dim s As String = ReadText("/proc/meminfo")
            If s Is Nothing Then Return Nothing
            For Each line As String In s.Split(ControlChars.Lf)
                If line.StartsWith(key & ":") Then Return CULng(line.Substring(key.Length + 1).Trim().Split(" "c)(0))
            Next
            Return Nothing
        End Function

        ' PRETTY_NAME from /etc/os-release, else the runtime's OS string.
        Private Shared Function OsName() As String
            Dim s As String = ReadText("/etc/os-release")
            If s IsNot Nothing Then
                For Each line As String In s.Split(ControlChars.Lf)
                    If line.StartsWith("PRETTY_NAME=") Then Return line.Substring(12).Trim(""""c)
                Next
            End If
            Return Environment.OSVersion.VersionString
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
