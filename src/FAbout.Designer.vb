<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAbout
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L_Title = New System.Windows.Forms.Label()
        Me.L_Version = New System.Windows.Forms.Label()
        Me.B_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'L_Title
        '
        Me.L_Title.AutoSize = True
        Me.L_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.L_Title.Location = New System.Drawing.Point(12, 12)
        Me.L_Title.Name = "L_Title"
        Me.L_Title.TabIndex = 0
        '
        'L_Version
        '
        Me.L_Version.AutoSize = True
        Me.L_Version.Location = New System.Drawing.Point(12, 42)
        Me.L_Version.Name = "L_Version"
        Me.L_Version.TabIndex = 1
        '
        'B_OK
        '
        Me.B_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_OK.Location = New System.Drawing.Point(187, 72)
        Me.B_OK.Name = "B_OK"
        Me.B_OK.Size = New System.Drawing.Size(75, 23)
        Me.B_OK.TabIndex = 2
        Me.B_OK.Text = "OK"
        Me.B_OK.UseVisualStyleBackColor = True
        '
        'FAbout
        '
        Me.AcceptButton = Me.B_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(274, 107)
        Me.Controls.Add(Me.B_OK)
        Me.Controls.Add(Me.L_Version)
        Me.Controls.Add(Me.L_Title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "О программе"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L_Title As System.Windows.Forms.Label
    Friend WithEvents L_Version As System.Windows.Forms.Label
    Friend WithEvents B_OK As System.Windows.Forms.Button
End Class
