''' <summary>
''' Drives the support panel through its buttons, timer and drag handle, and checks its size,
''' layout, ping colours and hand-off to Form1. Most tests start from OpenPanel, which switches to a
''' fresh work folder holding copies of the shipped data files and shows a new panel. The first test
''' uses the default My.Forms instance instead. Private handlers are invoked by reflection through
''' Raise, and ping results are awaited with WaitFor, which pumps messages so the ping thread's
''' updates can run. Each test hides what it opened because tests share the default Form1 and run
''' one at a time.
''' </summary>
Public Class PanelTests

    <Fact>
    Public Sub StartOpensCollapsedPanelTopRightWithMailButtonHidden()
        UseWorkFolder()
        ' The position chosen here must put the panel one pixel below the top, flush with the
        ' right edge of the primary working area.
        PCInfo.My.Forms.Form1.HelpDeskPositionComboBox.SelectedIndex = 3
        Dim panel = PCInfo.My.Forms.FrmSupportInfo
        panel.Show()

        Assert.Equal(New Size(160, 47), panel.Size)
        Assert.False(panel.BtnMailHelpdesk.Visible)
        Assert.Equal(New Rectangle(130, 24, 30, 23), panel.PicMove.Bounds)
        ' The panel width of 160 is subtracted from the working-area width, so on an area 1920
        ' wide X is 1760.
        Assert.Equal(New Point(Screen.PrimaryScreen.WorkingArea.Width - 160, 1), panel.Location)
        ' The ping thread must not keep the program running once its panel is closed.
        Dim pingThread = GetType(FrmSupportInfo).GetField("PingThreading", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(panel)
        Assert.True(DirectCast(pingThread, Threading.Thread).IsBackground)
        panel.Hide()
    End Sub

    <Fact>
    Public Sub ITSupportExpandsThenCollapses()
        Dim panel = OpenPanel()

        ' Expanding grows the panel to 372 pixels high, fills the machine information box and
        ' starts Timer1.
        panel.BtnITSupport.PerformClick()
        Assert.Equal(372, panel.Height)
        Assert.Contains("PC Name: " & Environment.MachineName, panel.TxtMachineInformation.Lines)
        ' The ping boxes are the text boxes lying below the ping status button; only the first
        ' holds an address in the shipped ping file.
        Dim boxes = panel.Controls.OfType(Of TextBox).Where(Function(box) box.Top >= panel.BtnPingStatus.Bottom).Select(Function(box) box.Text)
        Assert.Equal({"127.0.0.1", "", "", ""}, boxes)
        Assert.True(panel.Timer1.Enabled)

        panel.BtnITSupport.PerformClick()
        ' The collapsed height is 48, one more than the 47 the panel had when first shown.
        Assert.Equal(New Size(160, 48), panel.Size)
        Assert.False(panel.Timer1.Enabled)
        panel.Hide()
    End Sub

    <Fact>
    Public Sub RefreshTimerCollapsesAfterLabel12TimesSixTicks()
        Dim panel = OpenPanel()
        Dim form1 = PCInfo.My.Forms.Form1

        ' With Label12 at 1 the panel collapses on the sixth tick, so each unit of Label12 lasts
        ' six ticks.
        form1.Label12.Text = "1"
        panel.BtnITSupport.PerformClick()
        For tick = 1 To 5
            Raise(panel, "Timer1_Tick", EventArgs.Empty)
            Assert.Equal(372, panel.Height)
        Next
        Raise(panel, "Timer1_Tick", EventArgs.Empty)
        Assert.Equal(48, panel.Height)

        ' With 0 the panel is still expanded after twelve ticks.
        form1.Label12.Text = "0"
        panel.BtnITSupport.PerformClick()
        For tick = 1 To 12
            Raise(panel, "Timer1_Tick", EventArgs.Empty)
        Next
        Assert.Equal(372, panel.Height)

        ' An empty Label12 is replaced by 15 on the next tick.
        form1.Label12.Text = String.Empty
        Raise(panel, "Timer1_Tick", EventArgs.Empty)
        Assert.Equal("15", form1.Label12.Text)
        panel.Hide()
    End Sub

    <Fact>
    Public Sub PingThreadColoursBoxesWhileExpandedAndGreysThemCollapsed()
        Dim panel = OpenPanel()
        ' As under a debugger: the ping thread must reach the panel's controls through the UI thread.
        Control.CheckForIllegalCrossThreadCalls = True
        UseUnansweredSecondPingTarget()
        panel.BtnITSupport.PerformClick()
        Dim boxes = panel.Controls.OfType(Of TextBox).Where(Function(box) box.Top >= panel.BtnPingStatus.Bottom).ToArray()

        ' Up to 12 seconds are allowed because pinging happens on the panel's own thread.
        Assert.True(WaitFor(Function() boxes(0).BackColor = Color.LightGreen AndAlso boxes(1).BackColor = Color.Orange, 12))

        panel.BtnITSupport.PerformClick()
        Assert.True(WaitFor(Function() boxes(0).BackColor = Color.LightGray AndAlso boxes(1).BackColor = Color.LightGray, 12))
        panel.Hide()
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    <Fact>
    Public Sub DraggingMoveHandleMovesPanel()
        Dim panel = OpenPanel()
        Dim start = panel.Location

        ' A press at (5,5) followed by a move to (45,25) shifts the panel by (40,20). The move
        ' after release, with no button held, must not shift it further.
        Raise(panel, "PicMove_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise(panel, "PicMove_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 45, 25, 0))
        Raise(panel, "PicMove_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 45, 25, 0))
        Raise(panel, "PicMove_MouseMove", New MouseEventArgs(MouseButtons.None, 0, 95, 95, 0))

        Assert.Equal(New Point(start.X + 40, start.Y + 20), panel.Location)
        panel.Hide()
    End Sub

    <Fact>
    Public Sub PCInfoShowsForm1WithEditionUnlessInvisible()
        Dim panel = OpenPanel()
        Dim form1 = PCInfo.My.Forms.Form1
        form1.BigEditionToolStripMenuItem.Text = "Installed Classic Big Edition"

        form1.SettingsInvisibleToolStripMenuItem.Checked = True
        ' With Invisible checked, the click leaves Form1 hidden, the panel shown and the edition
        ' label empty.
        panel.BTNPCInfoV15.PerformClick()
        Assert.Equal(String.Empty, form1.ShowAllInfoC.Text)
        Assert.False(form1.Visible)
        Assert.True(panel.Visible)

        form1.SettingsInvisibleToolStripMenuItem.Checked = False
        ' With Invisible unchecked, Form1 opens showing the edition taken in capitals from the end
        ' of the menu text, and the panel hides.
        panel.BTNPCInfoV15.PerformClick()
        Assert.Equal("BIG EDITION", form1.ShowAllInfoC.Text)
        Assert.True(form1.Visible)
        Assert.False(panel.Visible)
        form1.Hide()
    End Sub

End Class
