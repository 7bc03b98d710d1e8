<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTeach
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelColor = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelB = New System.Windows.Forms.Panel
        Me.PanelBlue = New System.Windows.Forms.Panel
        Me.PanelG = New System.Windows.Forms.Panel
        Me.PanelGreen = New System.Windows.Forms.Panel
        Me.PanelR = New System.Windows.Forms.Panel
        Me.PanelRed = New System.Windows.Forms.Panel
        Me.cmdTeach = New System.Windows.Forms.Button
        Me.PanelB.SuspendLayout()
        Me.PanelG.SuspendLayout()
        Me.PanelR.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(84, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "blue"
        '
        'PanelColor
        '
        Me.PanelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelColor.Location = New System.Drawing.Point(0, 114)
        Me.PanelColor.Name = "PanelColor"
        Me.PanelColor.Size = New System.Drawing.Size(121, 22)
        Me.PanelColor.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(84, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "green"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(84, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "red"
        '
        'PanelB
        '
        Me.PanelB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelB.Controls.Add(Me.PanelBlue)
        Me.PanelB.Location = New System.Drawing.Point(60, 28)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(24, 81)
        Me.PanelB.TabIndex = 16
        '
        'PanelBlue
        '
        Me.PanelBlue.BackColor = System.Drawing.Color.Blue
        Me.PanelBlue.Location = New System.Drawing.Point(2, 52)
        Me.PanelBlue.Name = "PanelBlue"
        Me.PanelBlue.Size = New System.Drawing.Size(16, 23)
        Me.PanelBlue.TabIndex = 1
        '
        'PanelG
        '
        Me.PanelG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelG.Controls.Add(Me.PanelGreen)
        Me.PanelG.Location = New System.Drawing.Point(30, 28)
        Me.PanelG.Name = "PanelG"
        Me.PanelG.Size = New System.Drawing.Size(24, 80)
        Me.PanelG.TabIndex = 15
        '
        'PanelGreen
        '
        Me.PanelGreen.BackColor = System.Drawing.Color.Green
        Me.PanelGreen.Location = New System.Drawing.Point(2, 52)
        Me.PanelGreen.Name = "PanelGreen"
        Me.PanelGreen.Size = New System.Drawing.Size(16, 22)
        Me.PanelGreen.TabIndex = 1
        '
        'PanelR
        '
        Me.PanelR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelR.Controls.Add(Me.PanelRed)
        Me.PanelR.Location = New System.Drawing.Point(0, 28)
        Me.PanelR.Name = "PanelR"
        Me.PanelR.Size = New System.Drawing.Size(24, 80)
        Me.PanelR.TabIndex = 14
        '
        'PanelRed
        '
        Me.PanelRed.BackColor = System.Drawing.Color.Red
        Me.PanelRed.Location = New System.Drawing.Point(2, 51)
        Me.PanelRed.Name = "PanelRed"
        Me.PanelRed.Size = New System.Drawing.Size(16, 23)
        Me.PanelRed.TabIndex = 0
        '
        'cmdTeach
        '
        Me.cmdTeach.Enabled = False
        Me.cmdTeach.Location = New System.Drawing.Point(0, 0)
        Me.cmdTeach.Name = "cmdTeach"
        Me.cmdTeach.Size = New System.Drawing.Size(121, 22)
        Me.cmdTeach.TabIndex = 21
        Me.cmdTeach.Text = "Teach Color 1"
        Me.cmdTeach.UseVisualStyleBackColor = True
        '
        'ucTeach
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PanelColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelB)
        Me.Controls.Add(Me.PanelG)
        Me.Controls.Add(Me.PanelR)
        Me.Controls.Add(Me.cmdTeach)
        Me.Name = "ucTeach"
        Me.Size = New System.Drawing.Size(121, 136)
        Me.PanelB.ResumeLayout(False)
        Me.PanelG.ResumeLayout(False)
        Me.PanelR.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelColor As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelBlue As System.Windows.Forms.Panel
    Friend WithEvents PanelG As System.Windows.Forms.Panel
    Friend WithEvents PanelGreen As System.Windows.Forms.Panel
    Friend WithEvents PanelR As System.Windows.Forms.Panel
    Friend WithEvents PanelRed As System.Windows.Forms.Panel
    Friend WithEvents cmdTeach As System.Windows.Forms.Button

End Class
