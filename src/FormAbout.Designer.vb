<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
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
        Me.LabelName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelBootVer = New System.Windows.Forms.Label()
        Me.LabelSoftwareVer = New System.Windows.Forms.Label()
        Me.LabelDataVer = New System.Windows.Forms.Label()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelName.Location = New System.Drawing.Point(20, 15)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(150, 16)
        Me.LabelName.TabIndex = 0
        Me.LabelName.Text = "DalveLin PDCIS-A02T"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Boot version:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Software version:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Data version:"
        '
        'LabelBootVer
        '
        Me.LabelBootVer.AutoSize = True
        Me.LabelBootVer.Location = New System.Drawing.Point(130, 50)
        Me.LabelBootVer.Name = "LabelBootVer"
        Me.LabelBootVer.Size = New System.Drawing.Size(0, 13)
        Me.LabelBootVer.TabIndex = 4
        '
        'LabelSoftwareVer
        '
        Me.LabelSoftwareVer.AutoSize = True
        Me.LabelSoftwareVer.Location = New System.Drawing.Point(130, 72)
        Me.LabelSoftwareVer.Name = "LabelSoftwareVer"
        Me.LabelSoftwareVer.Size = New System.Drawing.Size(0, 13)
        Me.LabelSoftwareVer.TabIndex = 5
        '
        'LabelDataVer
        '
        Me.LabelDataVer.AutoSize = True
        Me.LabelDataVer.Location = New System.Drawing.Point(130, 94)
        Me.LabelDataVer.Name = "LabelDataVer"
        Me.LabelDataVer.Size = New System.Drawing.Size(0, 13)
        Me.LabelDataVer.TabIndex = 6
        '
        'Button_Ok
        '
        Me.Button_Ok.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Ok.Location = New System.Drawing.Point(170, 125)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(88, 23)
        Me.Button_Ok.TabIndex = 7
        Me.Button_Ok.Text = "OK"
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'FormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 165)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelBootVer)
        Me.Controls.Add(Me.LabelSoftwareVer)
        Me.Controls.Add(Me.LabelDataVer)
        Me.Controls.Add(Me.Button_Ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelBootVer As System.Windows.Forms.Label
    Friend WithEvents LabelSoftwareVer As System.Windows.Forms.Label
    Friend WithEvents LabelDataVer As System.Windows.Forms.Label
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
End Class
