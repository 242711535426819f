<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class init
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(init))
        Dim CustomizableEdges9 As Guna.UI2.WinForms.Suite.CustomizableEdges = New Guna.UI2.WinForms.Suite.CustomizableEdges()
        Dim CustomizableEdges10 As Guna.UI2.WinForms.Suite.CustomizableEdges = New Guna.UI2.WinForms.Suite.CustomizableEdges()
        Dim CustomizableEdges11 As Guna.UI2.WinForms.Suite.CustomizableEdges = New Guna.UI2.WinForms.Suite.CustomizableEdges()
        Me.Guna2BorderlessForm1 = New Guna.UI2.WinForms.Guna2BorderlessForm(Me.components)
        Me.controller_label = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Guna2ProgressIndicator1 = New Guna.UI2.WinForms.Guna2ProgressIndicator()
        Me.deviceNotFoundLabel = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CloseButton = New Guna.UI2.WinForms.Guna2Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Guna2BorderlessForm1
        '
        Me.Guna2BorderlessForm1.BorderRadius = 25
        Me.Guna2BorderlessForm1.ContainerControl = Me
        Me.Guna2BorderlessForm1.DockIndicatorTransparencyValue = 0.6R
        Me.Guna2BorderlessForm1.DragForm = False
        Me.Guna2BorderlessForm1.ResizeForm = False
        Me.Guna2BorderlessForm1.TransparentWhileDrag = True
        '
        'controller_label
        '
        Me.controller_label.AutoSize = True
        Me.controller_label.BackColor = System.Drawing.Color.Transparent
        Me.controller_label.Font = New System.Drawing.Font("Segoe UI Semilight", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.controller_label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(101, Byte), Integer))
        Me.controller_label.Location = New System.Drawing.Point(133, 72)
        Me.controller_label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.controller_label.Name = "controller_label"
        Me.controller_label.Size = New System.Drawing.Size(134, 25)
        Me.controller_label.TabIndex = 3
        Me.controller_label.Text = "c o n t r o l l e r"
        Me.controller_label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(138, 28)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(125, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.WaitOnLoad = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(6, 214)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(388, 6)
        Me.Panel1.TabIndex = 4
        '
        'Guna2ProgressIndicator1
        '
        Me.Guna2ProgressIndicator1.AutoStart = True
        Me.Guna2ProgressIndicator1.CircleSize = 0.7!
        Me.Guna2ProgressIndicator1.Location = New System.Drawing.Point(180, 120)
        Me.Guna2ProgressIndicator1.Margin = New System.Windows.Forms.Padding(2)
        Me.Guna2ProgressIndicator1.Name = "Guna2ProgressIndicator1"
        Me.Guna2ProgressIndicator1.ProgressColor = System.Drawing.Color.White
        Me.Guna2ProgressIndicator1.ShadowDecoration.CustomizableEdges = CustomizableEdges9
        Me.Guna2ProgressIndicator1.Size = New System.Drawing.Size(40, 40)
        Me.Guna2ProgressIndicator1.TabIndex = 6
        '
        'deviceNotFoundLabel
        '
        Me.deviceNotFoundLabel.AutoSize = True
        Me.deviceNotFoundLabel.Font = New System.Drawing.Font("Calibri", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.deviceNotFoundLabel.ForeColor = System.Drawing.Color.White
        Me.deviceNotFoundLabel.Location = New System.Drawing.Point(80, 184)
        Me.deviceNotFoundLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.deviceNotFoundLabel.Name = "deviceNotFoundLabel"
        Me.deviceNotFoundLabel.Size = New System.Drawing.Size(251, 17)
        Me.deviceNotFoundLabel.TabIndex = 7
        Me.deviceNotFoundLabel.Text = "Upewnij się, że urządzenie jest podłączone."
        Me.deviceNotFoundLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.deviceNotFoundLabel.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'CloseButton
        '
        Me.CloseButton.BorderRadius = 4
        Me.CloseButton.CustomizableEdges = CustomizableEdges10
        Me.CloseButton.DisabledState.BorderColor = System.Drawing.Color.DarkGray
        Me.CloseButton.DisabledState.CustomBorderColor = System.Drawing.Color.DarkGray
        Me.CloseButton.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.CloseButton.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.CloseButton.FillColor = System.Drawing.Color.Transparent
        Me.CloseButton.Font = New System.Drawing.Font("Calibri", 13.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.CloseButton.ForeColor = System.Drawing.Color.White
        Me.CloseButton.HoverState.FillColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CloseButton.Location = New System.Drawing.Point(354, 11)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(2)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.ShadowDecoration.CustomizableEdges = CustomizableEdges11
        Me.CloseButton.Size = New System.Drawing.Size(35, 35)
        Me.CloseButton.TabIndex = 24
        Me.CloseButton.Text = "✕"
        '
        'init
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(38, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(400, 225)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.deviceNotFoundLabel)
        Me.Controls.Add(Me.Guna2ProgressIndicator1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.controller_label)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "init"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "init"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Guna2BorderlessForm1 As Guna.UI2.WinForms.Guna2BorderlessForm
    Friend WithEvents Panel1 As Panel
    Friend WithEvents controller_label As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Guna2ProgressIndicator1 As Guna.UI2.WinForms.Guna2ProgressIndicator
    Friend WithEvents deviceNotFoundLabel As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents CloseButton As Guna.UI2.WinForms.Guna2Button
End Class
