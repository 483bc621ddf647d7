<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSupportInfo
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSupportInfo))
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.LblShort = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineMachineInformation2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineMachineInformation1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RctShapeInvisible = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.BtnPingStatus = New System.Windows.Forms.Button()
        Me.BtnMachineInformation = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.TextBox()
        Me.BTNPCInfoV15 = New System.Windows.Forms.Button()
        Me.BtnMailHelpdesk = New System.Windows.Forms.Button()
        Me.BtnITSupport = New System.Windows.Forms.Button()
        Me.BtnGenerateRepport = New System.Windows.Forms.Button()
        Me.TxtMachineInformation = New System.Windows.Forms.TextBox()
        Me.PicMove = New System.Windows.Forms.PictureBox()
        Me.PicInvisible = New System.Windows.Forms.PictureBox()
        Me.PicReveal = New System.Windows.Forms.PictureBox()
        Me.Helpdesk = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrialEditionTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicInvisible, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicReveal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnClose
        '
        resources.ApplyResources(Me.BtnClose, "BtnClose")
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'LblPhone
        '
        resources.ApplyResources(Me.LblPhone, "LblPhone")
        Me.LblPhone.ForeColor = System.Drawing.Color.Black
        Me.LblPhone.Name = "LblPhone"
        '
        'LblShort
        '
        resources.ApplyResources(Me.LblShort, "LblShort")
        Me.LblShort.ForeColor = System.Drawing.Color.Black
        Me.LblShort.Name = "LblShort"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2500
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineMachineInformation2, Me.LineMachineInformation1, Me.RctShapeInvisible, Me.RectangleShape2, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.TabStop = False
        '
        'LineMachineInformation2
        '
        Me.LineMachineInformation2.Name = "LineMachineInformation2"
        resources.ApplyResources(Me.LineMachineInformation2, "LineMachineInformation2")
        '
        'LineMachineInformation1
        '
        Me.LineMachineInformation1.Name = "LineMachineInformation1"
        resources.ApplyResources(Me.LineMachineInformation1, "LineMachineInformation1")
        '
        'RctShapeInvisible
        '
        Me.RctShapeInvisible.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.RctShapeInvisible, "RctShapeInvisible")
        Me.RctShapeInvisible.Name = "RctShapeInvisible"
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.RectangleShape2, "RectangleShape2")
        Me.RectangleShape2.Name = "RectangleShape2"
        '
        'LineShape2
        '
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        Me.LineShape2.Name = "LineShape2"
        '
        'LineShape1
        '
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        Me.LineShape1.Name = "LineShape1"
        '
        'BtnPingStatus
        '
        resources.ApplyResources(Me.BtnPingStatus, "BtnPingStatus")
        Me.BtnPingStatus.ForeColor = System.Drawing.Color.Black
        Me.BtnPingStatus.Name = "BtnPingStatus"
        Me.BtnPingStatus.UseVisualStyleBackColor = True
        '
        'BtnMachineInformation
        '
        resources.ApplyResources(Me.BtnMachineInformation, "BtnMachineInformation")
        Me.BtnMachineInformation.ForeColor = System.Drawing.Color.Black
        Me.BtnMachineInformation.Name = "BtnMachineInformation"
        Me.BtnMachineInformation.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.Label1.ReadOnly = True
        '
        'BTNPCInfoV15
        '
        Me.BTNPCInfoV15.BackColor = System.Drawing.Color.Black
        Me.BTNPCInfoV15.BackgroundImage = Global.PCInfo.My.Resources.Resources.black1_OLD
        resources.ApplyResources(Me.BTNPCInfoV15, "BTNPCInfoV15")
        Me.BTNPCInfoV15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.BTNPCInfoV15.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTNPCInfoV15.FlatAppearance.BorderSize = 0
        Me.BTNPCInfoV15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.BTNPCInfoV15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.BTNPCInfoV15.ForeColor = System.Drawing.Color.White
        Me.BTNPCInfoV15.Name = "BTNPCInfoV15"
        Me.BTNPCInfoV15.Tag = "AllInfo"
        Me.BTNPCInfoV15.UseVisualStyleBackColor = False
        '
        'BtnMailHelpdesk
        '
        Me.BtnMailHelpdesk.BackColor = System.Drawing.Color.Black
        Me.BtnMailHelpdesk.BackgroundImage = Global.PCInfo.My.Resources.Resources.black1_OLD
        resources.ApplyResources(Me.BtnMailHelpdesk, "BtnMailHelpdesk")
        Me.BtnMailHelpdesk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnMailHelpdesk.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnMailHelpdesk.FlatAppearance.BorderSize = 0
        Me.BtnMailHelpdesk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.BtnMailHelpdesk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.BtnMailHelpdesk.ForeColor = System.Drawing.Color.White
        Me.BtnMailHelpdesk.Name = "BtnMailHelpdesk"
        Me.BtnMailHelpdesk.UseVisualStyleBackColor = False
        '
        'BtnITSupport
        '
        Me.BtnITSupport.BackColor = System.Drawing.Color.Black
        Me.BtnITSupport.BackgroundImage = Global.PCInfo.My.Resources.Resources.black1_OLD
        resources.ApplyResources(Me.BtnITSupport, "BtnITSupport")
        Me.BtnITSupport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnITSupport.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnITSupport.FlatAppearance.BorderSize = 0
        Me.BtnITSupport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.BtnITSupport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.BtnITSupport.ForeColor = System.Drawing.Color.White
        Me.BtnITSupport.Name = "BtnITSupport"
        Me.BtnITSupport.Tag = ""
        Me.BtnITSupport.UseVisualStyleBackColor = False
        '
        'BtnGenerateRepport
        '
        Me.BtnGenerateRepport.BackColor = System.Drawing.Color.Black
        Me.BtnGenerateRepport.BackgroundImage = Global.PCInfo.My.Resources.Resources.black1_OLD
        resources.ApplyResources(Me.BtnGenerateRepport, "BtnGenerateRepport")
        Me.BtnGenerateRepport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnGenerateRepport.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnGenerateRepport.FlatAppearance.BorderSize = 0
        Me.BtnGenerateRepport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.BtnGenerateRepport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.BtnGenerateRepport.ForeColor = System.Drawing.Color.White
        Me.BtnGenerateRepport.Name = "BtnGenerateRepport"
        Me.BtnGenerateRepport.Tag = "AllInfo"
        Me.BtnGenerateRepport.UseVisualStyleBackColor = False
        '
        'TxtMachineInformation
        '
        Me.TxtMachineInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.TxtMachineInformation.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TxtMachineInformation, "TxtMachineInformation")
        Me.TxtMachineInformation.Name = "TxtMachineInformation"
        Me.TxtMachineInformation.ReadOnly = True
        '
        'PicMove
        '
        Me.PicMove.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicMove.BackgroundImage = Global.PCInfo.My.Resources.Resources.Move
        resources.ApplyResources(Me.PicMove, "PicMove")
        Me.PicMove.Name = "PicMove"
        Me.PicMove.TabStop = False
        '
        'PicInvisible
        '
        Me.PicInvisible.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.PicInvisible, "PicInvisible")
        Me.PicInvisible.Name = "PicInvisible"
        Me.PicInvisible.TabStop = False
        '
        'PicReveal
        '
        Me.PicReveal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.PicReveal, "PicReveal")
        Me.PicReveal.Name = "PicReveal"
        Me.PicReveal.TabStop = False
        '
        'Helpdesk
        '
        resources.ApplyResources(Me.Helpdesk, "Helpdesk")
        '
        'TrialEditionTimer
        '
        Me.TrialEditionTimer.Interval = 18000000
        '
        'FrmSupportInfo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.PicReveal)
        Me.Controls.Add(Me.PicMove)
        Me.Controls.Add(Me.TxtMachineInformation)
        Me.Controls.Add(Me.BtnGenerateRepport)
        Me.Controls.Add(Me.BTNPCInfoV15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnMailHelpdesk)
        Me.Controls.Add(Me.BtnITSupport)
        Me.Controls.Add(Me.BtnMachineInformation)
        Me.Controls.Add(Me.BtnPingStatus)
        Me.Controls.Add(Me.LblShort)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.PicInvisible)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSupportInfo"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        CType(Me.PicMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicInvisible, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicReveal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblShort As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BtnMailHelpdesk As System.Windows.Forms.Button
    Friend WithEvents BtnITSupport As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents BtnPingStatus As System.Windows.Forms.Button
    Friend WithEvents BtnMachineInformation As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.TextBox
    Friend WithEvents BTNPCInfoV15 As System.Windows.Forms.Button
    Friend WithEvents BtnGenerateRepport As System.Windows.Forms.Button
    Friend WithEvents RctShapeInvisible As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineMachineInformation1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineMachineInformation2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents TxtMachineInformation As System.Windows.Forms.TextBox
    Friend WithEvents PicMove As System.Windows.Forms.PictureBox
    Friend WithEvents PicInvisible As System.Windows.Forms.PictureBox
    Friend WithEvents PicReveal As System.Windows.Forms.PictureBox
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Helpdesk As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrialEditionTimer As System.Windows.Forms.Timer
End Class
