<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.btnGetUID = New System.Windows.Forms.Button()
        Me.txbGetUIDh = New System.Windows.Forms.TextBox()
        Me.txbGetUIDd = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnGetUID
        '
        Me.btnGetUID.Location = New System.Drawing.Point(12, 12)
        Me.btnGetUID.Name = "btnGetUID"
        Me.btnGetUID.Size = New System.Drawing.Size(75, 23)
        Me.btnGetUID.TabIndex = 0
        Me.btnGetUID.Text = "Get UID"
        Me.btnGetUID.UseVisualStyleBackColor = True
        '
        'txbGetUIDh
        '
        Me.txbGetUIDh.Location = New System.Drawing.Point(103, 12)
        Me.txbGetUIDh.Name = "txbGetUIDh"
        Me.txbGetUIDh.Size = New System.Drawing.Size(144, 22)
        Me.txbGetUIDh.TabIndex = 1
        '
        'txbGetUIDd
        '
        Me.txbGetUIDd.Location = New System.Drawing.Point(103, 40)
        Me.txbGetUIDd.Name = "txbGetUIDd"
        Me.txbGetUIDd.Size = New System.Drawing.Size(144, 22)
        Me.txbGetUIDd.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(103, 82)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(253, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "(HEX)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(253, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "(DEC)"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 119)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txbGetUIDd)
        Me.Controls.Add(Me.txbGetUIDh)
        Me.Controls.Add(Me.btnGetUID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RD200 Example Application "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGetUID As System.Windows.Forms.Button
    Friend WithEvents txbGetUIDh As System.Windows.Forms.TextBox
    Friend WithEvents txbGetUIDd As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
