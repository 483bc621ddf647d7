''' <summary>
''' Tests the WMI-backed lists of SystemInfo against a repository file written by UseRepository in a
''' fresh work folder, with WMI_REPOSITORY pointing at it. Each bracketed header starts one instance
''' of that class. The expected strings show how SystemInfo filters, orders and formats what its
''' queries return, and each list must come back empty when no repository is set. Identity and IP
''' checks compare against the runtime's own machine and user values rather than fixed text. The
''' last test also reads the static data file SystemInfo writes under a fixed folder.
''' </summary>
Public Class SystemInfoTests

    Private Shared Sub UseRepository(ParamArray lines As String())
        Dim repository = Path.Combine(UseWorkFolder(), "wmi.txt")
        File.WriteAllLines(repository, lines)
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", repository)
    End Sub

    <Fact>
    Public Sub GetDriveInfoListsFixedDisksWithFreeSpace()
        UseRepository("[Win32_LogicalDisk]", "DeviceID=C:", "DriveType=3", "VolumeName=", "FreeSpace=53687091200",
                      "[Win32_LogicalDisk]", "DeviceID=D:", "DriveType=3", "VolumeName=\\?\Volume", "FreeSpace=1",
                      "[Win32_LogicalDisk]", "DeviceID=E:", "DriveType=2", "VolumeName=Stick", "FreeSpace=1",
                      "[Win32_LogicalDisk]", "DeviceID=F:", "DriveType=3", "VolumeName=Data", "FreeSpace=1234567890")

        ' Only DriveType 3 disks are candidates, so the removable E: drops out, and D: is left out
        ' as well. Free bytes are divided by 1024 three times: 53687091200 gives 50 and 1234567890
        ' gives about 1.15.
        Assert.Equal({"Drive: C: Free Space: 50 GB", "Drive: F: Free Space: 1.15 GB"}, New SystemInfo().GetDriveInfo())
    End Sub

    <Fact>
    Public Sub GetNetworkDriveInfoListsNetworkDrives()
        UseRepository("[Win32_LogicalDisk]", "DeviceID=C:", "DriveType=3", "Size=500",
                      "[Win32_LogicalDisk]", "DeviceID=G:", "DriveType=4", "Size=100", "VolumeDirty=False",
                      "[Win32_LogicalDisk]", "DeviceID=D:", "DriveType=2", "Size=300", "VolumeDirty=False",
                      "[Win32_LogicalDisk]", "DeviceID=E:", "DriveType=4", "Size=2000", "VolumeDirty=True")

        ' Only DriveType 4 disks are listed, and the label follows VolumeDirty: G: with False
        ' reads Netwrok Drive, while E: with True reads Removable Media.
        Assert.Equal({"Size: 100 G: Type: Netwrok Drive", "Size: 2000 E: Type: Removable Media"}, New SystemInfo().GetNetworkDriveInfo())
    End Sub

    <Fact>
    Public Sub GetRamInfoGivesOneLinePerModule()
        UseRepository("[Win32_PhysicalMemory]", "Capacity=8589934592", "[Win32_PhysicalMemory]", "Capacity=4294967296")

        ' Capacity is divided by 1024 three times, so 8589934592 bytes give 8.
        Assert.Equal({"RAM (GB): 8 GB", "RAM (GB): 4 GB"}, New SystemInfo().GetRamInfo())
    End Sub

    <Fact>
    Public Sub MiscInfoListsVideoControllerThenProcessor()
        UseRepository("[Win32_Processor]", "Name=Example CPU", "Manufacturer=Example", "MaxClockSpeed=3000",
                      "[Win32_VideoController]", "VideoProcessor=Example GPU", "DeviceID=VideoController1", "CurrentHorizontalResolution=1920")

        ' The repository lists the processor first, yet the video lines come out before it, so the
        ' order follows the sequence of SystemInfo's queries.
        Assert.Equal({"Graphics Card: Example GPU", "Graphics Card ID: VideoController1", "Screen Resolution: 1920",
                      "Processor Type: Example CPU", "Processor Make: Example", "Processor Speed (MHz): 3000"}, New SystemInfo().MiscInfo())
    End Sub

    <Fact>
    Public Sub GetPrinterInfoEndsAtPrinterWithoutType()
        UseRepository("[Win32_Printer]", "DeviceID=Laser", "Default=True", "Type=Local",
                      "[Win32_Printer]", "DeviceID=Fax", "Default=False",
                      "[Win32_Printer]", "DeviceID=Plotter", "Default=False", "Type=Network")

        ' Fax has no Type property, so the list stops after its Default line and Plotter never
        ' appears.
        Assert.Equal({"Printer Make and Model: Laser", "Printer Default: True", "Printer Type: Local",
                      "Printer Make and Model: Fax", "Printer Default: False"}, New SystemInfo().GetPrinterInfo())
    End Sub

    <Fact>
    Public Sub WmiCallsGiveEmptyListsWithoutRepository()
        ' Without a repository each query throws, and every list method must absorb that and
        ' return an empty list.
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", Nothing)
        Dim info As New SystemInfo

        Assert.Empty(info.GetDriveInfo())
        Assert.Empty(info.GetNetworkDriveInfo())
        Assert.Empty(info.GetRamInfo())
        Assert.Empty(info.MiscInfo())
        Assert.Empty(info.GetPrinterInfo())
    End Sub

    <Fact>
    Public Sub IdentityAndIPLinesKeepTheirOrder()
        ' The program's start sets the Windows principal that My.User reads.
        Threading.Thread.CurrentPrincipal = New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
        Dim info As New SystemInfo
        Dim data = info.GetData()
        Dim nic As List(Of String) = info.getIPNICData()
        Dim misc As List(Of String) = info.GetMiscData()

        ' GetData holds the OS name at index 0, the domain at 1, the machine name at 2, the user
        ' name at 3 and IPv4 addresses from 4 on.
        Assert.Equal(My.Computer.Info.OSFullName, data(0))
        Assert.Equal(Environment.MachineName, data(2))
        Assert.Equal(Environment.UserName, data(3))
        ' getIPNICData starts with an empty line, followed by one IP Address line for each address
        ' in GetData.
        Assert.Equal(String.Empty, nic(0))
        Assert.Equal(data.Skip(4).Select(Function(ip) "IP Address: " & ip), nic.Skip(1))
        ' GetMiscData ends with those same IP lines after its IP info header.
        Assert.Equal(nic.Skip(1), misc.SkipWhile(Function(line) line <> "----------IP info----------").Skip(1))
        Assert.Equal({"OS: " & data(0), "PC Name: " & data(2)}, {misc(0), misc(2)})
        For Each ip In data.Skip(4)
            Assert.Equal(Net.Sockets.AddressFamily.InterNetwork, Net.IPAddress.Parse(ip).AddressFamily)
            ' Loopback, 172 and 0 addresses are excluded, and only IPv4 addresses appear.
            Assert.False(ip.StartsWith("127") OrElse ip.StartsWith("172") OrElse ip.StartsWith("0"))
        Next
    End Sub

    <Fact>
    Public Sub CreateInitialStaticDataFileWritesPCVideoCpuAndRam()
        UseRepository("[Win32_VideoController]", "VideoProcessor=Example GPU", "DeviceID=VideoController1", "CurrentHorizontalResolution=1920",
                      "[Win32_Processor]", "Name=Example Processor Model 9000 at 3 GHz", "Manufacturer=Example Processor Manufacturer", "MaxClockSpeed=3000",
                      "[Win32_PhysicalMemory]", "Capacity=8589934592", "[Win32_PhysicalMemory]", "Capacity=4294967296")
        ' CreateInitialStaticDataFile writes under C:/PelvoLia/Utils, which must exist before the
        ' call.
        Directory.CreateDirectory("C:/PelvoLia/Utils")
        Dim info As New SystemInfo
        Dim data = info.GetData()

        info.CreateInitialStaticDataFile()

        Dim lines = File.ReadAllLines("C:/PelvoLia/Utils/FenteTo.txt")
        Assert.Equal({"", "----------PC Info----------", "PC Name: " & Environment.MachineName}, lines.Take(3))
        ' The fourth line holds Date: and a time that must parse and fall within the last minute.
        Assert.InRange(Date.Parse(lines(3).Substring("Date: ".Length)), Now.AddMinutes(-1), Now)
        Assert.Contains("Domain: " & data(1), lines)
        Assert.Contains("OS: " & data(0), lines)
        ' From the eighth line on come the video and processor lines, with the processor name and
        ' maker cut to their first 15 characters, then the RAM section.
        Assert.Equal({"Graphics Card: Example GPU", "Graphics Card ID: VideoController1", "Screen Resolution: 1920",
                      "Processor Type: Example Process", "Processor Make: Example Process", "Processor Speed (MHz): 3000",
                      "", "----------Ram Info----------", "RAM (GB): 8 GB", "RAM (GB): 4 GB"}, lines.Skip(7))
    End Sub

End Class
