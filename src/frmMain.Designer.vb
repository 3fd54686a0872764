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
        Me.btnSync = New System.Windows.Forms.Button()
        Me.btnShowConnectionStrings = New System.Windows.Forms.Button()
        Me.lstMessages = New System.Windows.Forms.ListBox()
        Me.rbSX8_SC35_TrackingTables = New System.Windows.Forms.RadioButton()
        Me.rbSS8_SX8_TrackingTables = New System.Windows.Forms.RadioButton()
        Me.lblExample = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSync
        '
        Me.btnSync.Location = New System.Drawing.Point(12, 55)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(365, 23)
        Me.btnSync.TabIndex = 0
        Me.btnSync.Text = "Perform Sync"
        Me.btnSync.UseVisualStyleBackColor = True
        '
        'btnShowConnectionStrings
        '
        Me.btnShowConnectionStrings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowConnectionStrings.Location = New System.Drawing.Point(641, 6)
        Me.btnShowConnectionStrings.Name = "btnShowConnectionStrings"
        Me.btnShowConnectionStrings.Size = New System.Drawing.Size(164, 23)
        Me.btnShowConnectionStrings.TabIndex = 1
        Me.btnShowConnectionStrings.Text = "Show Connection Strings"
        Me.btnShowConnectionStrings.UseVisualStyleBackColor = True
        '
        'lstMessages
        '
        Me.lstMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMessages.FormattingEnabled = True
        Me.lstMessages.Location = New System.Drawing.Point(12, 93)
        Me.lstMessages.Name = "lstMessages"
        Me.lstMessages.Size = New System.Drawing.Size(784, 420)
        Me.lstMessages.TabIndex = 2
        '
        'rbSX8_SC35_TrackingTables
        '
        Me.rbSX8_SC35_TrackingTables.AutoSize = True
        Me.rbSX8_SC35_TrackingTables.Checked = True
        Me.rbSX8_SC35_TrackingTables.Location = New System.Drawing.Point(63, 32)
        Me.rbSX8_SC35_TrackingTables.Name = "rbSX8_SC35_TrackingTables"
        Me.rbSX8_SC35_TrackingTables.Size = New System.Drawing.Size(314, 17)
        Me.rbSX8_SC35_TrackingTables.TabIndex = 3
        Me.rbSX8_SC35_TrackingTables.TabStop = True
        Me.rbSX8_SC35_TrackingTables.Text = "SQL Express 2008 to SQL Compact 3.5 with Tracking Tables"
        Me.rbSX8_SC35_TrackingTables.UseVisualStyleBackColor = True
        '
        'rbSS8_SX8_TrackingTables
        '
        Me.rbSS8_SX8_TrackingTables.AutoSize = True
        Me.rbSS8_SX8_TrackingTables.Location = New System.Drawing.Point(63, 9)
        Me.rbSS8_SX8_TrackingTables.Name = "rbSS8_SX8_TrackingTables"
        Me.rbSS8_SX8_TrackingTables.Size = New System.Drawing.Size(312, 17)
        Me.rbSS8_SX8_TrackingTables.TabIndex = 4
        Me.rbSS8_SX8_TrackingTables.Text = "SQL Server 2008 to SQL Express 2008 with Tracking Tables"
        Me.rbSS8_SX8_TrackingTables.UseVisualStyleBackColor = True
        '
        'lblExample
        '
        Me.lblExample.AutoSize = True
        Me.lblExample.Location = New System.Drawing.Point(9, 9)
        Me.lblExample.Name = "lblExample"
        Me.lblExample.Size = New System.Drawing.Size(50, 13)
        Me.lblExample.TabIndex = 5
        Me.lblExample.Text = "Example:"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 530)
        Me.Controls.Add(Me.lblExample)
        Me.Controls.Add(Me.rbSS8_SX8_TrackingTables)
        Me.Controls.Add(Me.rbSX8_SC35_TrackingTables)
        Me.Controls.Add(Me.lstMessages)
        Me.Controls.Add(Me.btnShowConnectionStrings)
        Me.Controls.Add(Me.btnSync)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Microsoft Sync Framework Demo Application"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSync As System.Windows.Forms.Button
    Friend WithEvents btnShowConnectionStrings As System.Windows.Forms.Button
    Friend WithEvents lstMessages As System.Windows.Forms.ListBox
    Friend WithEvents rbSX8_SC35_TrackingTables As System.Windows.Forms.RadioButton
    Friend WithEvents rbSS8_SX8_TrackingTables As System.Windows.Forms.RadioButton
    Friend WithEvents lblExample As System.Windows.Forms.Label

End Class
