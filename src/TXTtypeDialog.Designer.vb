<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TXTtypeDialog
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
        Me.btnKMPtype = New System.Windows.Forms.Button
        Me.btnBMGtype = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 39)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "This program needs to know which type of TXT " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "file is loaded in order to" & _
            " give correct commands to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wiimms SZS Tools. Please specify the type."
        '
        'btnKMPtype
        '
        Me.btnKMPtype.Location = New System.Drawing.Point(26, 86)
        Me.btnKMPtype.Name = "btnKMPtype"
        Me.btnKMPtype.Size = New System.Drawing.Size(75, 23)
        Me.btnKMPtype.TabIndex = 1
        Me.btnKMPtype.Text = "KMP"
        Me.btnKMPtype.UseVisualStyleBackColor = True
        '
        'btnBMGtype
        '
        Me.btnBMGtype.Location = New System.Drawing.Point(107, 86)
        Me.btnBMGtype.Name = "btnBMGtype"
        Me.btnBMGtype.Size = New System.Drawing.Size(75, 23)
        Me.btnBMGtype.TabIndex = 2
        Me.btnBMGtype.Text = "BMG"
        Me.btnBMGtype.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(188, 86)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TXTtypeDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 127)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnBMGtype)
        Me.Controls.Add(Me.btnKMPtype)
        Me.Controls.Add(Me.Label1)
        Me.Name = "TXTtypeDialog"
        Me.Text = "Specify Text Type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnKMPtype As System.Windows.Forms.Button
    Friend WithEvents btnBMGtype As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
