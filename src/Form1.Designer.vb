<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsShowInTaskbarForSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DontUsePingStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsInvisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BigEditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpDeskPositionComboBox = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MainPrimaryDNSTextBox = New System.Windows.Forms.TextBox()
        Me.SecondaryDNSTextBox = New System.Windows.Forms.TextBox()
        Me.SMTPTextBox = New System.Windows.Forms.TextBox()
        Me.PingDescription4TextBox = New System.Windows.Forms.TextBox()
        Me.SupportEmailAdressTextBox = New System.Windows.Forms.TextBox()
        Me.SupportEmailSubjectTextBox = New System.Windows.Forms.TextBox()
        Me.SupportEmailBodyTextBox = New System.Windows.Forms.TextBox()
        Me.ShowAllInfoC = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.BigEditionToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(300, 24)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsShowInTaskbarForSupportToolStripMenuItem, Me.DontUsePingStatusToolStripMenuItem, Me.SettingsInvisibleToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'SettingsShowInTaskbarForSupportToolStripMenuItem
        '
        Me.SettingsShowInTaskbarForSupportToolStripMenuItem.CheckOnClick = True
        Me.SettingsShowInTaskbarForSupportToolStripMenuItem.Name = "SettingsShowInTaskbarForSupportToolStripMenuItem"
        Me.SettingsShowInTaskbarForSupportToolStripMenuItem.Text = "Show in taskbar"
        '
        'DontUsePingStatusToolStripMenuItem
        '
        Me.DontUsePingStatusToolStripMenuItem.CheckOnClick = True
        Me.DontUsePingStatusToolStripMenuItem.Name = "DontUsePingStatusToolStripMenuItem"
        Me.DontUsePingStatusToolStripMenuItem.Text = "Don't use ping status"
        '
        'SettingsInvisibleToolStripMenuItem
        '
        Me.SettingsInvisibleToolStripMenuItem.CheckOnClick = True
        Me.SettingsInvisibleToolStripMenuItem.Name = "SettingsInvisibleToolStripMenuItem"
        Me.SettingsInvisibleToolStripMenuItem.Text = "Invisible"
        '
        'BigEditionToolStripMenuItem
        '
        Me.BigEditionToolStripMenuItem.Name = "BigEditionToolStripMenuItem"
        Me.BigEditionToolStripMenuItem.Text = "Big Edition"
        '
        'HelpDeskPositionComboBox
        '
        Me.HelpDeskPositionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HelpDeskPositionComboBox.Items.AddRange(New Object() {"Left middle", "Left top", "Top middle", "Right top", "Right middle"})
        Me.HelpDeskPositionComboBox.Location = New System.Drawing.Point(12, 30)
        Me.HelpDeskPositionComboBox.Name = "HelpDeskPositionComboBox"
        Me.HelpDeskPositionComboBox.Size = New System.Drawing.Size(276, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(276, 20)
        '
        'MainPrimaryDNSTextBox
        '
        Me.MainPrimaryDNSTextBox.Location = New System.Drawing.Point(12, 82)
        Me.MainPrimaryDNSTextBox.Name = "MainPrimaryDNSTextBox"
        Me.MainPrimaryDNSTextBox.Size = New System.Drawing.Size(276, 20)
        '
        'SecondaryDNSTextBox
        '
        Me.SecondaryDNSTextBox.Location = New System.Drawing.Point(12, 108)
        Me.SecondaryDNSTextBox.Name = "SecondaryDNSTextBox"
        Me.SecondaryDNSTextBox.Size = New System.Drawing.Size(276, 20)
        '
        'SMTPTextBox
        '
        Me.SMTPTextBox.Location = New System.Drawing.Point(12, 134)
        Me.SMTPTextBox.Name = "SMTPTextBox"
        Me.SMTPTextBox.Size = New System.Drawing.Size(276, 20)
        '
        'PingDescription4TextBox
        '
        Me.PingDescription4TextBox.Location = New System.Drawing.Point(12, 160)
        Me.PingDescription4TextBox.Name = "PingDescription4TextBox"
        Me.PingDescription4TextBox.Size = New System.Drawing.Size(276, 20)
        '
        'SupportEmailAdressTextBox
        '
        Me.SupportEmailAdressTextBox.Location = New System.Drawing.Point(12, 186)
        Me.SupportEmailAdressTextBox.Name = "SupportEmailAdressTextBox"
        Me.SupportEmailAdressTextBox.Size = New System.Drawing.Size(276, 20)
        '
        'SupportEmailSubjectTextBox
        '
        Me.SupportEmailSubjectTextBox.Location = New System.Drawing.Point(12, 212)
        Me.SupportEmailSubjectTextBox.Name = "SupportEmailSubjectTextBox"
        Me.SupportEmailSubjectTextBox.Size = New System.Drawing.Size(276, 20)
        '
        'SupportEmailBodyTextBox
        '
        Me.SupportEmailBodyTextBox.Location = New System.Drawing.Point(12, 238)
        Me.SupportEmailBodyTextBox.Name = "SupportEmailBodyTextBox"
        Me.SupportEmailBodyTextBox.Size = New System.Drawing.Size(276, 20)
        '
        'ShowAllInfoC
        '
        Me.ShowAllInfoC.Location = New System.Drawing.Point(12, 264)
        Me.ShowAllInfoC.Name = "ShowAllInfoC"
        Me.ShowAllInfoC.Size = New System.Drawing.Size(276, 20)
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.Controls.Add(Me.ShowAllInfoC)
        Me.Controls.Add(Me.SupportEmailBodyTextBox)
        Me.Controls.Add(Me.SupportEmailSubjectTextBox)
        Me.Controls.Add(Me.SupportEmailAdressTextBox)
        Me.Controls.Add(Me.PingDescription4TextBox)
        Me.Controls.Add(Me.SMTPTextBox)
        Me.Controls.Add(Me.SecondaryDNSTextBox)
        Me.Controls.Add(Me.MainPrimaryDNSTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.HelpDeskPositionComboBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "PC Info"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsShowInTaskbarForSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DontUsePingStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsInvisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BigEditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpDeskPositionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MainPrimaryDNSTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondaryDNSTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SMTPTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PingDescription4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SupportEmailAdressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SupportEmailSubjectTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SupportEmailBodyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowAllInfoC As System.Windows.Forms.Label
End Class
