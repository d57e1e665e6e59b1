<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCustomButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Picture = New System.Windows.Forms.PictureBox
        Me.Label = New System.Windows.Forms.Label
        Me.Border2 = New System.Windows.Forms.PictureBox
        Me.Border3 = New System.Windows.Forms.PictureBox
        Me.Border1 = New System.Windows.Forms.PictureBox
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Border2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Border3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Border1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture
        '
        Me.Picture.Image = Global.UCClientUI.My.Resources.Resources.Silver
        Me.Picture.Location = New System.Drawing.Point(0, 3)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(17, 17)
        Me.Picture.TabIndex = 11
        Me.Picture.TabStop = False
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.BackColor = System.Drawing.Color.Transparent
        Me.Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.ForeColor = System.Drawing.Color.Black
        Me.Label.Location = New System.Drawing.Point(19, 4)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(0, 15)
        Me.Label.TabIndex = 10
        '
        'Border2
        '
        Me.Border2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Border2.Image = Global.UCClientUI.My.Resources.Resources.silverborder2
        Me.Border2.Location = New System.Drawing.Point(10, 0)
        Me.Border2.Name = "Border2"
        Me.Border2.Size = New System.Drawing.Size(110, 23)
        Me.Border2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Border2.TabIndex = 9
        Me.Border2.TabStop = False
        '
        'Border3
        '
        Me.Border3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Border3.Image = Global.UCClientUI.My.Resources.Resources.silverborder3
        Me.Border3.Location = New System.Drawing.Point(120, 0)
        Me.Border3.Name = "Border3"
        Me.Border3.Size = New System.Drawing.Size(13, 23)
        Me.Border3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Border3.TabIndex = 8
        Me.Border3.TabStop = False
        '
        'Border1
        '
        Me.Border1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Border1.Image = Global.UCClientUI.My.Resources.Resources.silverborder1
        Me.Border1.Location = New System.Drawing.Point(0, 0)
        Me.Border1.Name = "Border1"
        Me.Border1.Size = New System.Drawing.Size(10, 23)
        Me.Border1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Border1.TabIndex = 7
        Me.Border1.TabStop = False
        '
        'ctlCustomButton
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Controls.Add(Me.Picture)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.Border2)
        Me.Controls.Add(Me.Border3)
        Me.Controls.Add(Me.Border1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "ctlCustomButton"
        Me.Size = New System.Drawing.Size(133, 23)
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Border2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Border3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Border1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents Border2 As System.Windows.Forms.PictureBox
    Friend WithEvents Border3 As System.Windows.Forms.PictureBox
    Friend WithEvents Border1 As System.Windows.Forms.PictureBox

End Class
