' Implements a small floating help-desk panel that sits at a screen edge, expands to show four
' ping targets and machine information, and collapses again. The Load handler sizes and places the
' panel and starts a background thread. While the panel is expanded, that thread pings the four
' addresses read from BackupPingStatusV15FileName and colours their boxes through Invoke. Timer1
' refreshes the expanded view and collapses it after a tick count taken from Form1.Label12.
' FetchDataForHelpdeskFile writes a text report and pauses the ping thread through StopThreadPing;
' the two report buttons then open that report and restore the timer and the flag.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class FrmSupportInfo
    Dim PingThreading As Thread
    ''' <summary>
    ''' Both arrays hold 31 boxes (indices 0 to 30). They stay Nothing until the first
    ''' UpdateSupportData call, so the hide loops in BtnITSupport_Click and CollapsePanel depend on
    ''' the panel having been expanded once first.
    ''' </summary>
    Dim PingStatus(30) As TextBox
    Dim PingIP(30) As TextBox
    ''' <summary>
    ''' Four visible, read-only boxes (indices 0 to 3), one per ping address. The ping thread reads
    ''' their text and visibility and sets their colour.
    ''' </summary>
    Dim PingStatusMailinglist(3) As TextBox
    ''' <summary>
    ''' True means the panel is collapsed and Timer1 is off. The ping thread checks this flag and
    ''' only pings while it is False.
    ''' </summary>
    Public EnableDisableTimer As Boolean = False
    ''' <summary>
    ''' Set by FetchDataForHelpdeskFile to pause the ping thread and cleared again by the two report
    ''' buttons.
    ''' </summary>
    Dim StopThreadPing As Boolean = False
    Dim StopThreadPingMainList As Boolean = False
    Dim Timer1Info As Boolean = False
    ''' <summary>
    ''' Counts Timer1 ticks toward the automatic collapse and is reset to zero whenever the panel
    ''' collapses.
    ''' </summary>
    Dim TimerBoxItem As Short = 0
    Dim VisibleBoxes As Boolean = True
    ''' <summary>
    ''' Declared as Object, so the scale arithmetic below is late-bound and gives a Double. That
    ''' Double is converted to Integer wherever it builds a Size.
    ''' </summary>
    Dim DpiScaleX As Object
    Dim DpiScaleY As Object
    Dim MovementAllowed As Boolean = False
    ''' <summary>
    ''' Mouse position inside PicMove at the moment the left button went down. It is the reference
    ''' point for the drag delta.
    ''' </summary>
    Dim MovementSourceX As Short
    Dim MovementSourceY As Short


    Private Sub FrmSupportInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Form1.SettingsShowInTaskbarForSupportToolStripMenuItem.Checked = True Then
            ShowInTaskbar = True
        Else
            ShowInTaskbar = False
        End If


        Dim ScaledHeight As Object
        Dim graphicsObj As Graphics
        graphicsObj = Me.CreateGraphics
        ScaledHeight = graphicsObj.DpiY
        ' The two axes use different offsets. At 120 DPI this gives X = 32/96 + 1 ≈ 1.33 and Y =
        ' 24/96 + 1 = 1.25.
        DpiScaleX = (ScaledHeight - 88) / 96 + 1
        DpiScaleY = (ScaledHeight - 96) / 96 + 1
        ' Without this override, 96 DPI would give an X scale of about 1.08, so both scales are
        ' pinned to 1 there.
        If graphicsObj.DpiY = 96 Then
            DpiScaleX = 1
            DpiScaleY = 1
        End If
        graphicsObj.Dispose()

        BtnMachineInformation.BackColor = Color.LightBlue
        ' Docking choices by index: 0 is the left edge at mid-height, 1 is top-left, 2 is
        ' top-centre, 3 is top-right, and 4 is the right edge at mid-height raised by one
        ' mail-button height. Any other index keeps the designer location.
        Select Case Form1.HelpDeskPositionComboBox.SelectedIndex
            Case 0
                Location = New Point(1, CInt((Screen.PrimaryScreen.WorkingArea.Height / 2)))
            Case 1
                Location = New Point(1, 1)
            Case 2
                Location = New Point(CInt(Screen.PrimaryScreen.WorkingArea.Width / 2 - Width / 2), 1)
            Case 3
                Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Width, 1)
            Case 4
                Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Width, CInt((Screen.PrimaryScreen.WorkingArea.Height / 2) - BtnMailHelpdesk.Height))
        End Select

        ' Or evaluates both sides. When either condition holds, the mail button is hidden and
        ' PicMove takes over its position and height.
        If LicenseType = 0 Or Form1.DontUsePingStatusToolStripMenuItem.Checked = False Then
            BtnMailHelpdesk.FlatStyle = FlatStyle.Flat
            BtnMailHelpdesk.Enabled = False
            BtnMailHelpdesk.Visible = False
            PicMove.Height = BtnMailHelpdesk.Height
            PicMove.Location = New Point(PicMove.Location.X, BtnMailHelpdesk.Location.Y)
            PicMove.Image = My.Resources.MailingList1
        End If

        ' The thread is marked as background so it does not keep the process alive after the forms
        ' close. It runs for the lifetime of the form.
        PingThreading = New Thread(New ThreadStart(AddressOf PingThread))

        PingThreading.Name = "Pingthread"
        PingThreading.IsBackground = True
        PingThreading.Start()

        TopMost = False
        Timer1.Enabled = False
        EnableDisableTimer = True

        ' The collapsed size. At 120 DPI it is about 213 by 59 pixels.
        Size = New Size(160 * DpiScaleX, 47 * DpiScaleY)

    End Sub

    Private Function FetchPingStatusIP() As List(Of String)

        Try
            Dim Index As Integer
            Dim Addresses As New List(Of String)
            Dim sr = New StreamReader(BackupPingStatusV15FileName)

            For Index = 0 To 14
                sr.ReadLine()
            Next

            For Index = 0 To 3
                Addresses.Add(sr.ReadLine)
            Next


            sr.Close()

            Return Addresses

        Catch

        End Try

    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Alternates the button colour on each tick to show that the refresh is running.
        If VisibleBoxes Then
            BtnMachineInformation.BackColor = Color.Honeydew
            VisibleBoxes = False
        Else
            BtnMachineInformation.BackColor = Color.LightBlue
            VisibleBoxes = True
        End If
        UpdateSupportData()
        If Form1.Label12.Text = String.Empty Then
            Form1.Label12.Text = "15"
        End If
        ' A value of 0 turns the automatic collapse off. With 15, the panel collapses on the 90th
        ' tick (15 × 6) after it was opened.
        If Convert.ToInt64(Form1.Label12.Text) <> 0 Then
            TimerBoxItem += 1
            If TimerBoxItem = (Convert.ToInt64(Form1.Label12.Text) * 6) Then
                TimerBoxItem = 0
                CollapsePanel()
            End If
        End If
    End Sub

    Private Sub BtnITSupport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnITSupport.Click
        Dim Index As Short

        ' The same button toggles between expanding (filling the data and starting Timer1) and
        ' collapsing.
        If EnableDisableTimer = True Then
            EnableDisableTimer = False
            UpdateSupportData()
            Timer1.Enabled = True 'Launch timer
        Else

            TimerBoxItem = 0
            Timer1.Enabled = False
            EnableDisableTimer = True

            ' The collapsed height here is 48, while Load uses 47.
            Size = New Size(160 * DpiScaleX, 48 * DpiScaleY) 'klein beginformaat

            For Index = 0 To 27
                PingStatus(Index).Visible = False
                PingIP(Index).Visible = False
            Next


        End If
    End Sub

    ''' <summary>
    ''' Creates the ping boxes on its first call, then fills the four ping boxes from
    ''' BackupPingStatusV15.dat, the machine information lines, and the expanded size.
    ''' </summary>
    Private Sub UpdateSupportData()
        Dim Index As Short
        Dim IPs As List(Of String)

        ' The boxes are built only once, keyed on the first mailing-list box. The 62 ping boxes
        ' are never added to Controls. The four mailing-list boxes are stacked 20 pixels apart
        ' below BtnPingStatus, so box 2 sits at BtnPingStatus.Bottom + 40.
        If PingStatusMailinglist(0) Is Nothing Then
            For Index = 0 To 30
                PingStatus(Index) = New TextBox With {.Visible = False}
                PingIP(Index) = New TextBox With {.Visible = False}
            Next
            For Index = 0 To 3
                PingStatusMailinglist(Index) = New TextBox With {.ReadOnly = True, .Width = BtnPingStatus.Width,
                    .Location = New Point(BtnPingStatus.Left, BtnPingStatus.Bottom + Index * 20)}
                Controls.Add(PingStatusMailinglist(Index))
            Next
        End If

        IPs = FetchPingStatusIP()
        ' When the file could not be read, the boxes keep their earlier text.
        If IPs IsNot Nothing Then
            For Index = 0 To 3
                PingStatusMailinglist(Index).Text = IPs(Index)
            Next
        End If

        TxtMachineInformation.Lines = DriveInfos.GetMiscData.ToArray

        ' The expanded height, 372 scaled. At 120 DPI that is 465 pixels.
        Size = New Size(160 * DpiScaleX, 372 * DpiScaleY)
    End Sub

    ''' <summary>
    ''' Reached from Timer1_Tick. It leaves the panel in the same state as the collapse branch of
    ''' BtnITSupport_Click, so the next button click expands it again.
    ''' </summary>
    Private Sub CollapsePanel()

        Timer1.Enabled = False
        EnableDisableTimer = True
        Size = New Size(160 * DpiScaleX, 48 * DpiScaleY) 'smallest possible size

        Dim Index As Integer

        For Index = 0 To 27

            PingStatus(Index).Visible = False
            PingIP(Index).Visible = False

        Next

    End Sub

    ''' <summary>
    ''' Each outer pass sets BtnPingStatus blue and waits 2.5 seconds. It then enters the
    ''' RestartPing block, which waits another 2.5 seconds and does one round before Exit While
    ''' returns to the outer loop. While StopThreadPing is set, the GoTo keeps the thread cycling in
    ''' 2.5-second sleeps without pinging.
    ''' </summary>
    Public Sub PingThread()

        Dim Index As Integer
        Dim GrayIndex As Integer

        While True
            ' The panel's controls are reached through its UI thread; once its window is gone
            ' Invoke throws and the pass goes on, as the boxes' own Try blocks do.
            Try
                Invoke(Sub() BtnPingStatus.BackColor = Color.LightBlue)
            Catch except As Exception
            End Try
            Thread.Sleep(2500)
RestartPing:
            While True

                Thread.Sleep(2500)

                If StopThreadPing Then GoTo RestartPing

                ' The expanded state: the button turns Honeydew and all four boxes turn gray. Each
                ' visible, non-empty box is then pinged in turn and coloured green or orange.
                If EnableDisableTimer = False Then

                    Dim PingStatusSingle As Boolean

                    Try
                        Invoke(Sub() BtnPingStatus.BackColor = Color.Honeydew)
                    Catch except As Exception
                    End Try

                    For GrayIndex = 0 To 3

                        Try
                            Invoke(Sub() PingStatusMailinglist(GrayIndex).BackColor = Color.LightGray)
                        Catch except As Exception
                        End Try

                    Next


                    ' With a 2000 ms timeout per address, one round can take up to about 8
                    ' seconds. StopThreadPing is checked before each address so a report can
                    ' interrupt the round.
                    For Index = 0 To 3

                        If StopThreadPing Then

                            GoTo RestartPing

                        End If

                        Try
                            ' Invoke runs the lambda on the UI thread and waits for it, so the
                            ' captured Index is still the current value when the lambda reads it.
                            If Invoke(Function() PingStatusMailinglist(Index).Visible And Timer1Info = False And PingStatusMailinglist(Index).Text <> String.Empty) Then
                                PingStatusSingle = False
                                Try
                                    PingStatusSingle = PingAddress(Invoke(Function() PingStatusMailinglist(Index).Text))
                                    If PingStatusSingle = True Then
                                        Invoke(Sub() PingStatusMailinglist(Index).BackColor = Color.LightGreen)
                                    Else
                                        Invoke(Sub() PingStatusMailinglist(Index).BackColor = Color.Orange)
                                    End If
                                Catch except As Exception
                                    ' A ping that throws is shown the same way as a failed ping.
                                    Invoke(Sub() PingStatusMailinglist(Index).BackColor = Color.Orange)
                                    Continue For
                                End Try


                            End If
                        Catch except As Exception

                        End Try

                    Next
                Else

                    ' While collapsed, the boxes are kept gray so no stale result remains when the
                    ' panel reopens.
                    For GrayIndex = 0 To 3
                        Try
                            Invoke(Sub() PingStatusMailinglist(GrayIndex).BackColor = Color.LightGray)
                        Catch except As Exception

                        End Try
                    Next

                End If
                Exit While
            End While

        End While

    End Sub

    ''' <summary>
    ''' Builds a mailto link, adding the prefix only when it is missing (checked without regard to
    ''' case). For example, "a@b" with subject "Hi" and body "X" becomes
    ''' mailto:a@b?subject=Hi&amp;body= followed by CRLF, X and CRLF. It returns False only if
    ''' Process.Start throws.
    ''' </summary>
    Public Function OpenEmail(ByVal EmailAddress As String, Optional ByVal Subject As String = "", Optional ByVal Body As String = "") 'Open Outlook/other email sending program.

        Dim OpenEmailFunc As Boolean = True
        Dim LinkEmail As String = EmailAddress
        If LCase(Strings.Left(LinkEmail, 7)) <> "mailto:" Then LinkEmail = "mailto:" & LinkEmail
        If Subject <> String.Empty Then LinkEmail = LinkEmail & "?subject=" & Subject
        If Body <> String.Empty Then
            LinkEmail = LinkEmail & IIf(Subject = String.Empty, "?body=", "&body=")
            LinkEmail = LinkEmail & vbCrLf & Body & vbCrLf
        End If
        Try
            Process.Start(LinkEmail)
        Catch
            OpenEmailFunc = False
        End Try
        Return OpenEmailFunc

    End Function

    ''' <summary>
    ''' Starts Outlook's command line with a new mail, since a mailto: link cannot carry the
    ''' attachment. Returns False only when starting it throws.
    ''' </summary>
    Public Function OpenEmailWithAttachment(ByVal EmailAddress As String, ByVal Subject As String, ByVal Body As String, ByVal Attachment As String)

        Dim OpenEmailFunc As Boolean = True
        Try
            ' Address, subject and body go into one quoted /m argument, and the attachment path is
            ' quoted after /a. Shell starts Outlook with focus and does not wait for it.
            Shell("outlook.exe /c ipm.note /m """ & EmailAddress & "&subject=" & Subject & "&body=" & Body & """ /a """ & Attachment & """", AppWinStyle.NormalFocus, False)
        Catch
            OpenEmailFunc = False
        End Try
        Return OpenEmailFunc

    End Function

    ''' <summary>
    ''' Returns True only on a reply within 2000 ms. Any exception, such as an unresolvable name,
    ''' gives False.
    ''' </summary>
    Public Function PingAddress(ByVal IP As String, Optional ByVal Latency As Short = 0)
        Dim PingResult As Boolean = False
        Try
            PingResult = My.Computer.Network.Ping(IP, 2000)
        Catch exept As Exception

        End Try
        Return PingResult
    End Function

    Public Sub FetchDataForHelpdeskFile()

        Dim Index As Short = 0
        Dim ShellDriveFound As Boolean = False
        Dim GetDriveInfo As List(Of String)
        Dim IPs As List(Of String)
        Dim StringSplit As String
        Dim PingStatus As Boolean = False
        Dim PingMessage As String

        ' Pauses the ping thread while the report pings the same addresses itself.
        StopThreadPing = True

        ' Records whether Timer1 was stopped before this call. The caller restarts the timer
        ' afterwards only when StopThreadPingMainList is False, meaning the timer was running.
        If Timer1.Enabled = False Then
            StopThreadPingMainList = True
        Else
            StopThreadPingMainList = False
        End If

        Timer1.Enabled = False

        Dim writer As New StreamWriter(HelpDeskFileName)
        ' Relative name, resolved against the current working directory. If the file has fewer
        ' than 17 lines, blank lines are written for the rest; if it is missing, none.
        Dim MyPCInfoFile As StreamReader = Nothing

        writer.WriteLine("Timestamp:" & Now)


        Try
            MyPCInfoFile = New StreamReader("MyPCInfo1.dat")
            For Index = 1 To 17
                writer.WriteLine(MyPCInfoFile.ReadLine)
            Next
        Catch
        End Try
        MyPCInfoFile?.Close()

        writer.WriteLine("Harddrives:")

        GetDriveInfo = DriveInfos.GetLocalDrives

        ' Writes up to 21 drive entries. An index past the end of the list throws, and that entry
        ' is skipped.
        For Index = 0 To 20
            Try
                writer.WriteLine(GetDriveInfo(Index))
            Catch exept As Exception

            End Try
        Next
        writer.WriteLine(String.Empty)

        GetDriveInfo = DriveInfos.GetShellDriveinfo

        writer.WriteLine("Shelldrive:")

        Try
            ' The loop sits inside one Try, so the first missing index ends the list. Each entry
            ' is upper-cased, cut at its last colon, and stripped of everything except A to Z.
            ' "Data (D:)" becomes "DATA (D", which is written as "Drive DATAD". An entry with no
            ' colon makes Remove throw, and it is written whole apart from non-letters.
            For Index = 0 To 30

                StringSplit = GetDriveInfo(Index)
                StringSplit = StringSplit.ToUpper

                Try
                    StringSplit = StringSplit.Remove(StringSplit.LastIndexOf(":"), StringSplit.Length - StringSplit.LastIndexOf(":"))
                Catch exept As Exception

                End Try

                writer.WriteLine("Drive " & Regex.Replace(StringSplit, "[^A-Z]", String.Empty))
                ShellDriveFound = True
            Next
        Catch

        End Try

        ' An empty shell-drive list still leaves a bare "Drive" line, so the section is never
        ' empty.
        If ShellDriveFound = False Then
            writer.WriteLine("Drive")
        End If

        writer.WriteLine(String.Empty)
        writer.WriteLine("Printer:")
        GetDriveInfo = DriveInfos.GetPrintersInstalled
        For Index = 0 To 20
            Try
                writer.WriteLine(GetDriveInfo(Index))
            Catch exept As Exception

            End Try
        Next
        writer.WriteLine(String.Empty)

        writer.WriteLine("IP-Adress:")
        GetDriveInfo = DriveInfos.getIPNICData
        ' Starts at index 1, so the first entry of getIPNICData is not written.
        For Index = 1 To 27
            Try
                writer.WriteLine(GetDriveInfo(Index))
            Catch exept As Exception
            End Try
        Next
        writer.WriteLine(String.Empty)

        writer.WriteLine("PingIP:")

        IPs = FetchPingStatusIP()

        If IPs IsNot Nothing Then
            For Index = 0 To 3

                ' A Nothing entry from a short file compares equal to String.Empty in VB and is
                ' skipped like an empty one.
                If IPs(Index) <> String.Empty Then

                    Try
                        PingStatus = PingAddress(IPs(Index))
                        If PingStatus Then
                            PingMessage = "Ping succesful: "
                        End If
                        If Not PingStatus Then
                            PingMessage = "Ping failed: "
                        End If
                    Catch exept As Exception
                        PingMessage = "Ping failed: "
                        PingStatus = False
                    End Try

                    ' Reachable addresses get a single line. A failure at a given position also
                    ' writes the Form1 field that belongs to it: primary DNS, secondary DNS, SMTP
                    ' or the fourth description.
                    If PingStatus = True Then
                        writer.WriteLine(PingMessage & IPs(Index))
                    End If

                    If PingStatus = False And Index = 0 Then
                        writer.WriteLine(PingMessage & IPs(Index))
                        If Form1.MainPrimaryDNSTextBox.Text <> String.Empty Then
                            writer.WriteLine("Primary DNS: " & Form1.MainPrimaryDNSTextBox.Text)
                        End If
                    End If

                    If PingStatus = False And Index = 1 Then
                        writer.WriteLine(PingMessage & IPs(Index))
                        If Form1.SecondaryDNSTextBox.Text <> String.Empty Then
                            writer.WriteLine("Secondary DNS: " & Form1.SecondaryDNSTextBox.Text)
                        End If
                    End If

                    If PingStatus = False And Index = 2 Then
                        writer.WriteLine(PingMessage & IPs(Index))
                        If Form1.SMTPTextBox.Text <> String.Empty Then
                            writer.WriteLine("SMTP: " & Form1.SMTPTextBox.Text)
                        End If
                    End If

                    If PingStatus = False And Index = 3 Then
                        writer.WriteLine(PingMessage & IPs(Index))
                        If Form1.PingDescription4TextBox.Text <> String.Empty Then
                            writer.WriteLine("Description: " & Form1.PingDescription4TextBox.Text)
                        End If
                    End If

                End If

            Next
        End If

        writer.WriteLine(String.Empty)
        writer.WriteLine(String.Empty)
        writer.WriteLine("End)")
        writer.Close()
    End Sub

    Public Sub BtnMailHelpdesk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMailHelpdesk.Click

        BtnMailHelpdesk.Text = "Creating file.."
        BtnMailHelpdesk.Enabled = False
        ' The report is written on the UI thread, and the mail is opened only after the file has
        ' been closed.
        FetchDataForHelpdeskFile()
        OpenEmailWithAttachment(Form1.SupportEmailAdressTextBox.Text, Form1.SupportEmailSubjectTextBox.Text, Form1.SupportEmailBodyTextBox.Text, HelpDeskFileName)
        BtnMailHelpdesk.Text = "Mail to Helpdesk.."
        BtnMailHelpdesk.Enabled = True
        ' Restores Timer1 only if it was running before the report, then lets the ping thread
        ' resume.
        If Not StopThreadPingMainList Then
            Timer1.Enabled = True
        End If
        StopThreadPing = False

    End Sub

#Region "Move handles"
    Private Sub PicMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicMove.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            MovementAllowed = True
            MovementSourceX = CShort(e.X)
            MovementSourceY = CShort(e.Y)
        End If

    End Sub

    Private Sub PicMove_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicMove.MouseMove

        If MovementAllowed Then
            Dim NewLocation As New System.Drawing.Point
            ' The form moves with the cursor, so the cursor's offset inside PicMove, minus the
            ' offset recorded at mouse-down, is exactly the drag distance.
            NewLocation.X = Location.X + (e.X - MovementSourceX)
            NewLocation.Y = Location.Y + (e.Y - MovementSourceY)
            Location = NewLocation
        End If

    End Sub

    Private Sub PicMove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicMove.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            MovementAllowed = False
        End If

    End Sub

#End Region 'Move

#Region "Invisible Transparent BOXES"

    Private Sub BTNPCInfoV15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNPCInfoV15.Click


        ' When the invisible setting is on, the click does nothing. Otherwise the menu text is
        ' upper-cased so that the case-sensitive Replace calls can strip "INSTALLED " and "CLASSIC
        ' " for the ShowAllInfoC label. The main form is then shown and this panel hidden.
        If Form1.SettingsInvisibleToolStripMenuItem.Checked = False Then
            Form1.BigEditionToolStripMenuItem.Text = Form1.BigEditionToolStripMenuItem.Text.ToUpper

            Form1.ShowAllInfoC.Text = Form1.BigEditionToolStripMenuItem.Text.Replace("INSTALLED ", String.Empty)
            Form1.ShowAllInfoC.Text = Form1.ShowAllInfoC.Text.Replace("CLASSIC ", String.Empty)

            Form1.Visible = True

            Me.Hide()
        End If

    End Sub

    Private Sub BtnGenerateRepport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerateRepport.Click

        BtnGenerateRepport.Text = "Creating file.."
        BtnGenerateRepport.Enabled = False
        FetchDataForHelpdeskFile()
        ' The -1 timeout has no effect because Wait is False. Notepad opens the report, and the
        ' method goes on right away.
        Shell("notepad.exe " & HelpDeskFileName, AppWinStyle.NormalFocus, False, -1)
        BtnGenerateRepport.Enabled = True
        BtnGenerateRepport.Text = "Generate Repport"
        If Not StopThreadPingMainList Then
            Timer1.Enabled = True
        End If
        StopThreadPing = False

    End Sub

#End Region


    Private Sub Helpdesk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Helpdesk.Click
        ' Setting TopMost and then clearing it brings the panel to the front without leaving it
        ' pinned above other windows.
        TopMost = True
        TopMost = False
    End Sub

    Private Sub TrialEditionTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrialEditionTimer.Tick

        ' Shows the trial message on every tick. TrialEditionTime is shown as a number of minutes.
        MsgBox("Unfortunately, the trialtime specified (" & TrialEditionTime & " minutes) has been exceeded. The timer has been set to five seconds now.", MsgBoxStyle.OkOnly, Nothing)

    End Sub

End Class
