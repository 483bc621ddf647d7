' Gathers hardware, drive, printer and network details, mostly through WMI queries, and returns
' each as a list of labelled text lines. Most query methods open their own searcher and swallow
' ManagementException, so a failing query returns only the lines collected before the failure.
' CreateInitialStaticDataFile writes the results of GetData, MiscInfo and GetRamInfo to a text
' file and picks entries by list position, so it depends on the order in which those methods add
' lines.
Imports System.Management
Imports System.Drawing.Printing
Imports System.Net

Public Class SystemInfo

    ''' <summary>
    ''' Returns lines for local fixed disks only (DriveType 3). Free space is converted from bytes
    ''' to GB with two decimals, so 53687091200 bytes gives "50 GB".
    ''' </summary>
    Public Function GetDriveInfo()
        Dim info = String.Empty
        Dim localDrives = New List(Of String)()
        Dim volName As String = String.Empty

        Try
            Dim driveQuery = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_LogicalDisk WHERE DriveType = 3")
            For Each query As ManagementObject In driveQuery.Get()
                volName = query("VolumeName")
                Dim harddiskFree As String
                ' A missing label from WMI compares equal to String.Empty in Visual Basic, so
                ' unlabelled disks take this branch; disks whose label contains a backslash are
                ' left out entirely.
                If volName = String.Empty Then
                    info = "Drive: " + query("DeviceID")
                    harddiskFree = Math.Round((query("FreeSpace") / 1024 / 1024 / 1024), 2).ToString() + " GB"
                    info += " Free Space: " + harddiskFree
                    localDrives.Add(info)
                ElseIf volName.Contains("\") Then
                Else
                    info = "Drive: " + query("DeviceID")
                    harddiskFree = Math.Round((query("FreeSpace") / 1024 / 1024 / 1024), 2).ToString() + " GB"
                    info += " Free Space: " + harddiskFree
                    localDrives.Add(info)
                End If
                ' Reset so the next disk starts with a fresh line rather than appending to the
                ' previous one.
                info = String.Empty
            Next
        Catch err As ManagementException
        End Try
        Return localDrives
    End Function
    ''' <summary>
    ''' Each line is the raw byte Size, then DeviceID, then a type label chosen from VolumeDirty.
    ''' </summary>
    Public Function GetNetworkDriveInfo()
        Dim total As String
        Dim volumeDirty As Boolean
        Dim netDriveInfo As New List(Of String)()
        Dim types = "Netwrok Drive"
        Try
            ' DriveType 4 selects network drives.
            Dim wdQuery = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_LogicalDisk WHERE DriveType = 4")
            For Each query As ManagementObject In wdQuery.Get()
                total = "Size: " & query("Size") & " "
                total += query("DeviceID")
                ' A missing VolumeDirty value becomes False when assigned to the Boolean, so such
                ' drives get the "Netwrok Drive" label.
                volumeDirty = query("VolumeDirty")
                If volumeDirty = True Then types = "Removable Media" Else types = "Netwrok Drive"
                total += " Type: " + types
                netDriveInfo.Add(total)
            Next

        Catch ex As ManagementException
        End Try
        Return netDriveInfo
    End Function
    ''' <summary>
    ''' Adds one line per physical memory module, so a machine with two 8 GB modules returns two "8
    ''' GB" lines, not a total.
    ''' </summary>
    Public Function GetRamInfo()
        Dim stuff = New List(Of String)()

        Try
            Dim wdQuery = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_PhysicalMemory")

            For Each query As ManagementObject In wdQuery.Get()
                Dim total = "RAM (GB): " + Math.Round((query("Capacity") / 1024 / 1024 / 1024), 2).ToString() + " GB"
                stuff.Add(total)
            Next

        Catch ex As ManagementException
        End Try
        Return stuff
    End Function

    ''' <summary>
    ''' Adds three lines per video controller, then three per processor. With one of each, indices
    ''' 0–2 are graphics and 3–5 are processor, and CreateInitialStaticDataFile reads them by those
    ''' positions.
    ''' </summary>
    Public Function MiscInfo()
        Dim stuff = New List(Of String)()
        Try
            Dim wdQuery = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_VideoController")

            For Each query As ManagementObject In wdQuery.Get()
                stuff.Add("Graphics Card: " + query("VideoProcessor"))
                stuff.Add("Graphics Card ID: " + query("DeviceID"))
                stuff.Add("Screen Resolution: " & query("CurrentHorizontalResolution"))
            Next
            ' Reuses the variable for a second query. A failure here keeps the graphics lines
            ' already added.
            wdQuery = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_Processor")
            For Each query As ManagementObject In wdQuery.Get()
                stuff.Add("Processor Type: " + query("Name"))
                stuff.Add("Processor Make: " + query("Manufacturer"))
                stuff.Add("Processor Speed (MHz): " & query("MaxClockSpeed"))
            Next
        Catch ex As ManagementException
        End Try
        Return stuff

    End Function
    ''' <summary>
    ''' Adds three lines per printer. "Default" is joined with &amp;, so the Boolean appears as
    ''' "True" or "False".
    ''' </summary>
    Public Function GetPrinterInfo()
        Dim Stuff = New List(Of String)()
        Try
            Dim wdQuery = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_Printer")

            For Each query As ManagementObject In wdQuery.Get()
                Stuff.Add("Printer Make and Model: " + query("DeviceID"))
                Stuff.Add("Printer Default: " & query("Default"))
                Stuff.Add("Printer Type: " + query("Type"))
            Next
        Catch ex As ManagementException
        End Try
        Return Stuff
    End Function

    ''' <summary>
    ''' Runs a batch script hidden and waits for it to finish, then keeps the lines of a text file
    ''' that contain "NETWORKDRVINFO".
    ''' </summary>
    Public Function GetShellDriveinfo()
        Dim shellDrives As New List(Of String)
        Shell("cmd.exe /c ""C:\Program Files\PelvoLia\mountDriveInfo.bat""", vbHide, True)
        Dim readFile As New IO.StreamReader("c:\PelvoLia\Utils\readme.txt")
        Dim loops As Short = 0
        Dim tmp As String
        Try
            ' Reads at most 31 lines, since loops stops the loop once it passes 30. At end of file
            ' ReadLine returns Nothing, Contains throws, and the catch ends the loop early.
            Do
                tmp = readFile.ReadLine()
                If tmp.Contains("NETWORKDRVINFO") Then
                    shellDrives.Add(tmp)
                End If
                loops += 1
            Loop Until loops > 30
        Catch ex As Exception

        End Try
        readFile.Close()
        Return shellDrives
    End Function
    ''' <summary>
    ''' Uses the .NET DriveInfo API instead of WMI and lists every drive except removable ones.
    ''' </summary>
    Public Function GetLocalDrives()
        Dim drives As IO.DriveInfo()
        Dim drive As IO.DriveInfo
        Dim harddiskFree As String
        Dim infoDrive = New List(Of String)()
        drives = IO.DriveInfo.GetDrives()
        For Each drive In drives
            If drive.DriveType.ToString().ToUpper() <> "REMOVABLE" Then
                harddiskFree = "Drive Name: " + drive.Name
                ' Only ready drives get type and free space. Here the GB figure is rounded to a
                ' whole number, so 53687091200 bytes shows "50 GB". A drive that is not ready is
                ' listed by name alone.
                If drive.IsReady = True Then harddiskFree += " Drive Type: " + drive.DriveType.ToString() + " Free Space: " + Math.Round((drive.TotalFreeSpace / 1024 / 1024 / 1024)).ToString() + " GB"
                infoDrive.Add(harddiskFree)
            End If
            harddiskFree = String.Empty
        Next
        Return infoDrive
    End Function
    Public Function GetPrintersInstalled()
        Dim PrintersInstalled = New List(Of String)
        For Each Printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            PrintersInstalled.Add("Printer Name: " + Printer)
        Next
        Return PrintersInstalled
    End Function
    ''' <summary>
    ''' The result has a fixed layout: index 0 is the OS name, 1 the domain, 2 the computer name, 3
    ''' the user, and filtered IPv4 addresses follow. CreateInitialStaticDataFile relies on the
    ''' first three positions.
    ''' </summary>
    Public Function GetData() As List(Of String)
        Dim Info = New List(Of String)()
        ' An empty host name makes the DNS lookup return the local machine's addresses.
        Dim addresses = Dns.GetHostAddresses(String.Empty)

        Info.Add(My.Computer.Info.OSFullName)
        ' Comparison is case-insensitive here through ToUpper. An empty domain or one containing
        ' the marker text is reported as "No Domain".
        If Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName = String.Empty Or Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName.ToUpper().Contains("E1ED") Then
            Info.Add("No Domain")
        Else
            Info.Add(Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName)
        End If
        Info.Add(My.Computer.Name)
        Try
            Info.Add(My.User.Name.Remove(0, My.User.Name.LastIndexOf("\") + 1))
        Catch ex As Exception
            Info.Add(My.User.Name)
        End Try
        If addresses.Count > 0 Then
            For Each IP As IPAddress In addresses
                If IP.ToString().Contains("NETWORKDRVINFO") _
                  Or IP.ToString().StartsWith("0") _
                  Or IP.ToString().StartsWith("172") _
                  Or IP.ToString().StartsWith("127") _
                  Or IP.ToString() = String.Empty _
                  Or IP.ToString().Contains(":") Then Continue For
                Info.Add(IP.ToString())
            Next
        End If

        Return Info
    End Function
    ''' <summary>
    ''' Uses the same address filter as GetData, but the list starts with a blank entry and each
    ''' address carries an "IP Address:" label.
    ''' </summary>
    Public Function getIPNICData()
        Dim Info = New List(Of String)()
        Dim addresses = Dns.GetHostAddresses(String.Empty)

        Info.Add(String.Empty)
        If addresses.Count > 0 Then
            For Each IP As IPAddress In addresses
                If IP.ToString().Contains("NETWORKDRVINFO") _
                  Or IP.ToString().StartsWith("0") _
                  Or IP.ToString().StartsWith("172") _
                  Or IP.ToString().StartsWith("127") _
                  Or IP.ToString() = String.Empty _
                  Or IP.ToString().Contains(":") Then Continue For
                Info.Add("IP Address: " + IP.ToString())
            Next
        End If

        Return Info
    End Function
    ''' <summary>
    ''' Builds a display-ready report with labels, blank spacer lines and an IP section header. The
    ''' domain test here is an exact, case-sensitive match, unlike the one in GetData.
    ''' </summary>
    Public Function GetMiscData()
        Dim Info = New List(Of String)()
        Dim addresses = Dns.GetHostAddresses(String.Empty)

        Info.Add("OS: " + My.Computer.Info.OSFullName)
        If Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName = String.Empty Or Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName = "lan.example" Then
            Info.Add("Domain: No Domain")
        Else
            Info.Add("Domain: " + Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName)
        End If
        Info.Add("PC Name: " + My.Computer.Name)
        Info.Add("Logged in User: " + My.User.Name)
        Info.Add(String.Empty)
        ' TickCount counts milliseconds since system start. For example, 90,000,000 ms divided
        ' down to hours rounds to 25.
        Info.Add("Uptime: " & Math.Round(((Environment.TickCount / 1000 / 60 / 60))) & " Hours")
        Info.Add(String.Empty)
        Info.Add("----------IP info----------")

        If addresses.Count > 0 Then
            For Each IP As IPAddress In addresses
                If IP.ToString().Contains("NETWORKDRVINFO") _
                  Or IP.ToString().StartsWith("0") _
                  Or IP.ToString().StartsWith("172") _
                  Or IP.ToString().StartsWith("127") _
                  Or IP.ToString() = String.Empty _
                  Or IP.ToString().Contains(":") Then Continue For
                Info.Add("IP Address: " + IP.ToString())
            Next
        End If

        Return Info
    End Function
    ''' <summary>
    ''' Overwrites the file with a PC section, then CPU/graphics lines, then RAM lines. The writer
    ''' is closed only at the end, so an exception outside the inner catches leaves it open.
    ''' </summary>
    Public Sub CreateInitialStaticDataFile()

        Dim writeFile As New IO.StreamWriter("C:\PelvoLia\Utils\FenteTo.txt")

        Dim stuff As List(Of String)
        stuff = GetData()

        'Start------------ Computer Name  Date OS -------------------------------
        writeFile.WriteLine(String.Empty)
        ' Indices 2, 1 and 0 are the computer name, domain and OS, matching the order in which
        ' GetData adds them.
        writeFile.WriteLine("----------PC Info----------")
        'PC Name
        writeFile.WriteLine("PC Name: " + stuff(2))
        'Date
        writeFile.WriteLine("Date: " & Now)
        'domain
        writeFile.WriteLine("Domain: " + stuff(1))
        'OS
        writeFile.WriteLine("OS: " + stuff(0))
        writeFile.WriteLine(String.Empty)

        stuff = MiscInfo()
        'Start------------ CPU SPEED-------------------------------
        Try
            ' Each index read throws if the list is shorter, and the catch then skips the
            ' remaining lines of this block. Index 6 exists only when MiscInfo found more than one
            ' video controller or processor.
            writeFile.WriteLine(stuff(0))
            writeFile.WriteLine(stuff(1))
            writeFile.WriteLine(stuff(2))
            Dim temp As String
            ' Keeps the first 31 characters. An entry of 31 characters or fewer makes Remove
            ' throw, which ends the block through the catch.
            temp = stuff(3).Remove(31)
            temp = temp.PadRight(27, ":")
            temp = temp.PadLeft(30, ":")
            writeFile.WriteLine(temp)
            temp = stuff(4).Remove(31)
            temp = temp.PadRight(27, ":")
            temp = temp.PadLeft(30, ":")
            writeFile.WriteLine(temp)
            writeFile.WriteLine(stuff(5))
            writeFile.WriteLine(stuff(6))

        Catch ex As Exception

        End Try

        'START-------------- RAM INFO--------------------------------------------
        writeFile.WriteLine(String.Empty)
        writeFile.WriteLine("----------Ram Info----------")
        stuff = GetRamInfo()
        ' Writes up to 21 RAM entries. Each missing index throws inside its own Try, so a machine
        ' with two modules writes two lines and the other 19 iterations do nothing.
        For i As Integer = 0 To 20
            Try
                writeFile.WriteLine(stuff(i))
            Catch ex As Exception

            End Try
        Next

        'Close StreamWriter for static data file
        writeFile.Close()
    End Sub

End Class
