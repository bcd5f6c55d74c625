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
        Me.btSetToken = New System.Windows.Forms.Button()
        Me.txPassword = New System.Windows.Forms.TextBox()
        Me.txPort = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btSetToken
        '
        Me.btSetToken.Location = New System.Drawing.Point(148, 137)
        Me.btSetToken.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btSetToken.Name = "btSetToken"
        Me.btSetToken.Size = New System.Drawing.Size(432, 119)
        Me.btSetToken.TabIndex = 0
        Me.btSetToken.Text = "Set Token"
        Me.btSetToken.UseVisualStyleBackColor = True
        '
        'txPassword
        '
        Me.txPassword.Location = New System.Drawing.Point(124, 67)
        Me.txPassword.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txPassword.Name = "txPassword"
        Me.txPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txPassword.Size = New System.Drawing.Size(460, 31)
        Me.txPassword.TabIndex = 1
        '
        'txPort
        '
        Me.txPort.Location = New System.Drawing.Point(124, 13)
        Me.txPort.Margin = New System.Windows.Forms.Padding(4)
        Me.txPort.Name = "txPort"
        Me.txPort.Size = New System.Drawing.Size(460, 31)
        Me.txPort.TabIndex = 2
        Me.txPort.Text = "3500"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 367)
        Me.Controls.Add(Me.txPort)
        Me.Controls.Add(Me.txPassword)
        Me.Controls.Add(Me.btSetToken)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form1"
        Me.Text = "Set Token"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btSetToken As Button
    Friend WithEvents txPassword As TextBox
    Friend WithEvents txPort As TextBox
End Class
