<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectionStrings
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLocalServerConnectionString = New System.Windows.Forms.TextBox
        Me.txtRemoteConnectionString = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtScopeName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTrackingMethod = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Local Database"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Remote Database"
        '
        'txtLocalServerConnectionString
        '
        Me.txtLocalServerConnectionString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocalServerConnectionString.Location = New System.Drawing.Point(113, 35)
        Me.txtLocalServerConnectionString.Name = "txtLocalServerConnectionString"
        Me.txtLocalServerConnectionString.Size = New System.Drawing.Size(461, 20)
        Me.txtLocalServerConnectionString.TabIndex = 2
        '
        'txtRemoteConnectionString
        '
        Me.txtRemoteConnectionString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemoteConnectionString.Location = New System.Drawing.Point(113, 95)
        Me.txtRemoteConnectionString.Name = "txtRemoteConnectionString"
        Me.txtRemoteConnectionString.Size = New System.Drawing.Size(461, 20)
        Me.txtRemoteConnectionString.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(110, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(440, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "This is the master database that is distributed to one or more copies of the Remo" & _
            "te database"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(110, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(481, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Distributed remote database that mirrors the master database for performance and a" & _
            "vailability reasons"
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnUpdate.Location = New System.Drawing.Point(499, 213)
        Me.btnUpdate.MinimumSize = New System.Drawing.Size(75, 23)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 6
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Scope Name"
        '
        'txtScopeName
        '
        Me.txtScopeName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScopeName.Location = New System.Drawing.Point(113, 155)
        Me.txtScopeName.Name = "txtScopeName"
        Me.txtScopeName.Size = New System.Drawing.Size(235, 20)
        Me.txtScopeName.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 218)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Tracking Method"
        '
        'txtTrackingMethod
        '
        Me.txtTrackingMethod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTrackingMethod.Location = New System.Drawing.Point(113, 215)
        Me.txtTrackingMethod.Name = "txtTrackingMethod"
        Me.txtTrackingMethod.ReadOnly = True
        Me.txtTrackingMethod.Size = New System.Drawing.Size(235, 20)
        Me.txtTrackingMethod.TabIndex = 10
        '
        'frmConnectionStrings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 273)
        Me.Controls.Add(Me.txtTrackingMethod)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtScopeName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRemoteConnectionString)
        Me.Controls.Add(Me.txtLocalServerConnectionString)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmConnectionStrings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Display Connection Strings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLocalServerConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents txtRemoteConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtScopeName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTrackingMethod As System.Windows.Forms.TextBox
End Class
