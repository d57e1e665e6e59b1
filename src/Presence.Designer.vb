<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Presence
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
        Me.txtShortName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.Label()
        Me.SecondLine = New System.Windows.Forms.Panel()
        Me.txtSecondLine = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.Label()
        Me.txtAvailability = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.Label()
        Me.picAvailability = New System.Windows.Forms.PictureBox()
        Me.picState = New System.Windows.Forms.PictureBox()
        Me.picDirection = New System.Windows.Forms.PictureBox()
        Me.SecondLine.SuspendLayout()
        CType(Me.picAvailability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDirection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtShortName
        '
        Me.txtShortName.AutoSize = True
        Me.txtShortName.BackColor = System.Drawing.Color.Transparent
        Me.txtShortName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortName.Location = New System.Drawing.Point(33, 5)
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Size = New System.Drawing.Size(75, 15)
        Me.txtShortName.TabIndex = 1
        Me.txtShortName.Text = "(ShortName)"
        '
        'txtName
        '
        Me.txtName.AutoSize = True
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(68, 5)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(47, 15)
        Me.txtName.TabIndex = 2
        Me.txtName.Text = "(Name)"
        '
        'SecondLine
        '
        Me.SecondLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondLine.BackColor = System.Drawing.Color.White
        Me.SecondLine.Controls.Add(Me.txtSecondLine)
        Me.SecondLine.Location = New System.Drawing.Point(0, 25)
        Me.SecondLine.Name = "SecondLine"
        Me.SecondLine.Size = New System.Drawing.Size(577, 27)
        Me.SecondLine.TabIndex = 4
        '
        'txtSecondLine
        '
        Me.txtSecondLine.AutoSize = True
        Me.txtSecondLine.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondLine.Location = New System.Drawing.Point(33, 3)
        Me.txtSecondLine.Name = "txtSecondLine"
        Me.txtSecondLine.Size = New System.Drawing.Size(79, 15)
        Me.txtSecondLine.TabIndex = 5
        Me.txtSecondLine.Text = "(Second Line)"
        '
        'txtState
        '
        Me.txtState.AutoSize = True
        Me.txtState.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(215, 5)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(41, 15)
        Me.txtState.TabIndex = 5
        Me.txtState.Text = "(State)"
        '
        'txtAvailability
        '
        Me.txtAvailability.AutoSize = True
        Me.txtAvailability.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAvailability.Location = New System.Drawing.Point(313, 5)
        Me.txtAvailability.Name = "txtAvailability"
        Me.txtAvailability.Size = New System.Drawing.Size(64, 15)
        Me.txtAvailability.TabIndex = 6
        Me.txtAvailability.Text = "(Availability)"
        '
        'txtMessage
        '
        Me.txtMessage.AutoSize = True
        Me.txtMessage.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(420, 5)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(61, 15)
        Me.txtMessage.TabIndex = 7
        Me.txtMessage.Text = "(Message)"
        '
        'picAvailability
        '
        Me.picAvailability.BackColor = System.Drawing.Color.Transparent
        Me.picAvailability.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picAvailability.Image = My.Resources.Resources.Blank1
        Me.picAvailability.Location = New System.Drawing.Point(0, 0)
        Me.picAvailability.Name = "picAvailability"
        Me.picAvailability.Size = New System.Drawing.Size(23, 23)
        Me.picAvailability.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAvailability.TabIndex = 8
        Me.picAvailability.TabStop = False
        '
        'picState
        '
        Me.picState.BackColor = System.Drawing.Color.Transparent
        Me.picState.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picState.Image = My.Resources.Resources.CircleTrans
        Me.picState.Location = New System.Drawing.Point(7, 2)
        Me.picState.Name = "picState"
        Me.picState.Size = New System.Drawing.Size(23, 23)
        Me.picState.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picState.TabIndex = 3
        Me.picState.TabStop = False
        '
        'picDirection
        '
        Me.picDirection.BackColor = System.Drawing.Color.Transparent
        Me.picDirection.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picDirection.Location = New System.Drawing.Point(0, 0)
        Me.picDirection.Name = "picDirection"
        Me.picDirection.Size = New System.Drawing.Size(23, 23)
        Me.picDirection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDirection.TabIndex = 0
        Me.picDirection.TabStop = False
        '
        'Presence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Controls.Add(Me.picAvailability)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.txtAvailability)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.SecondLine)
        Me.Controls.Add(Me.picState)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtShortName)
        Me.Controls.Add(Me.picDirection)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Name = "Presence"
        Me.Size = New System.Drawing.Size(577, 52)
        Me.SecondLine.ResumeLayout(False)
        Me.SecondLine.PerformLayout()
        CType(Me.picAvailability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDirection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picDirection As System.Windows.Forms.PictureBox
    Friend WithEvents txtShortName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.Label
    Friend WithEvents picState As System.Windows.Forms.PictureBox
    Friend WithEvents SecondLine As System.Windows.Forms.Panel
    Friend WithEvents txtSecondLine As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.Label
    Friend WithEvents txtAvailability As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.Label
    Friend WithEvents picAvailability As System.Windows.Forms.PictureBox

End Class
