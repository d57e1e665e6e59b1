<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlConfigPanel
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
        Me.HLabel = New System.Windows.Forms.Label
        Me.Label = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblGap = New System.Windows.Forms.Label
        Me.Pic = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'HLabel
        '
        Me.HLabel.BackColor = System.Drawing.Color.Silver
        Me.HLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HLabel.Location = New System.Drawing.Point(0, 0)
        Me.HLabel.Name = "HLabel"
        Me.HLabel.Size = New System.Drawing.Size(546, 1)
        Me.HLabel.TabIndex = 55
        '
        'Label
        '
        Me.Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.Location = New System.Drawing.Point(5, 5)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(515, 20)
        Me.Label.TabIndex = 56
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 100)
        Me.Panel1.TabIndex = 0
        '
        'lblGap
        '
        Me.lblGap.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblGap.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGap.Location = New System.Drawing.Point(0, 1)
        Me.lblGap.Name = "lblGap"
        Me.lblGap.Size = New System.Drawing.Size(546, 30)
        Me.lblGap.TabIndex = 57
        Me.lblGap.Visible = False
        '
        'Pic
        '
        Me.Pic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pic.Location = New System.Drawing.Point(526, 6)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(20, 20)
        Me.Pic.TabIndex = 58
        Me.Pic.Visible = False
        '
        'ctlConfigPanel
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Pic)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.lblGap)
        Me.Controls.Add(Me.HLabel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Name = "ctlConfigPanel"
        Me.Size = New System.Drawing.Size(546, 121)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HLabel As System.Windows.Forms.Label
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblGap As System.Windows.Forms.Label
    Friend WithEvents Pic As System.Windows.Forms.Label

End Class
