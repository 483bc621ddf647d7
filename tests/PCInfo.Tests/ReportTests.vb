''' <summary>
''' Checks the help-desk report and the mail draft built from it. OpenPanelWithPingTargets prepares
''' a work folder whose saved info starts with PC Name: test and whose second ping target never
''' answers. It also gives Form1 a secondary DNS name, so the ping section has one known pass, one
''' fail and one DNS line. Expected drive, IP and printer lines come from DriveInfos itself, so the
''' tests check layout and order rather than machine values.
''' </summary>
Public Class ReportTests

    Private Shared Function OpenPanelWithPingTargets() As FrmSupportInfo
        Dim panel = OpenPanel()
        UseUnansweredSecondPingTarget()
        File.WriteAllLines("MyPCInfo1.dat", {"PC Name: test"})
        PCInfo.My.Forms.Form1.SecondaryDNSTextBox.Text = "Backup DNS"
        Return panel
    End Function

    <Fact>
    Public Sub GenerateRepportWritesHelpdeskFile()
        Dim panel = OpenPanelWithPingTargets()
        ' PROC_MOUNTS points the report at this mounts list. Only the cifs and smb3 entries become
        ' shell drives, named by their mount point in capitals without slashes: /mnt/p gives Drive
        ' MNTP.
        File.WriteAllLines("mounts", {"//srv/p /mnt/p cifs rw 0 0", "/dev/sda1 / ext4 rw 0 0", "//srv/q /mnt/q smb3 rw 0 0"})
        Environment.SetEnvironmentVariable("PROC_MOUNTS", "mounts")

        panel.BtnGenerateRepport.PerformClick()

        Dim report = File.ReadAllLines(HelpDeskFileName)
        Assert.StartsWith("Timestamp:", report(0))
        Assert.Equal("PC Name: test", report(1))
        Dim drives As List(Of String) = DriveInfos.GetLocalDrives()
        ' The hard-drive section begins at the nineteenth report line, after the timestamp, the
        ' saved info and the header lines.
        Assert.Equal({"Harddrives:"}.Concat(drives).Concat({"", "Shelldrive:", "Drive MNTP", "Drive MNTQ", "", "Printer:"}), report.Skip(18).Take(drives.Count + 7))
        Dim ipLines As List(Of String) = DriveInfos.getIPNICData()
        Assert.Equal({"IP-Adress:"}.Concat(ipLines.Skip(1)).Concat({"", "PingIP:", "Ping succesful: 127.0.0.1", "Ping failed: nohost.invalid", "Secondary DNS: Backup DNS"}),
                     report.SkipWhile(Function(line) line <> "IP-Adress:").Take(ipLines.Count + 5))
        Assert.Equal("Generate Repport", panel.BtnGenerateRepport.Text)

        ' With no network mounts, the shell drive section holds just the word Drive.
        File.WriteAllText("mounts", "")
        panel.BtnGenerateRepport.PerformClick()
        Assert.Equal({"Shelldrive:", "Drive", ""}, File.ReadAllLines(HelpDeskFileName).SkipWhile(Function(line) line <> "Shelldrive:").Take(3))

        ' Without MyPCInfo1.dat the report goes straight from the timestamp to Harddrives, and the
        ' button is enabled again afterwards.
        File.Delete("MyPCInfo1.dat")
        panel.BtnGenerateRepport.PerformClick()
        Assert.Equal("Harddrives:", File.ReadAllLines(HelpDeskFileName)(1))
        Assert.True(panel.BtnGenerateRepport.Enabled)
        panel.Hide()
    End Sub

    <Fact>
    Public Sub MailToHelpdeskOpensDraftWithReportAttached()
        Dim panel = OpenPanelWithPingTargets()
        Dim form1 = PCInfo.My.Forms.Form1
        form1.SupportEmailAdressTextBox.Text = "helpdesk@example.invalid"
        form1.SupportEmailSubjectTextBox.Text = "PC problem"
        form1.SupportEmailBodyTextBox.Text = "Please help"

        panel.BtnMailHelpdesk_Click(Nothing, EventArgs.Empty)

        ' The draft is awaited until Draft.txt holds the text End), so the whole file is read only
        ' after it has been written.
        Assert.True(WaitFor(Function() File.Exists("Draft.txt") AndAlso File.ReadAllText("Draft.txt").Contains("End)"), 10))
        Dim draft = File.ReadAllLines("Draft.txt")
        Assert.Equal({"To: helpdesk@example.invalid", "Subject: PC problem", "Body: Please help", "Attachment: " & HelpDeskFileName}, draft.Take(4))
        ' After its four header lines, the draft repeats the report file line for line.
        Assert.Equal(File.ReadAllLines(HelpDeskFileName), draft.Skip(4))
        Assert.Equal("Mail to Helpdesk..", panel.BtnMailHelpdesk.Text)
        panel.Hide()
    End Sub

    <Fact>
    Public Sub GetPrintersInstalledListsEachPrinter()
        Dim installed = Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String)
        Dim listed As List(Of String) = DriveInfos.GetPrintersInstalled()
        Assert.Equal(installed.Select(Function(printer) "Printer Name: " & printer), listed)
    End Sub

End Class
