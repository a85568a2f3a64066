<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cOUT_Automation_Explorer_Dialog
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
        Me.InterfaceTreeView = New System.Windows.Forms.TreeView()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InterfaceTreeView
        '
        Me.InterfaceTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InterfaceTreeView.CheckBoxes = True
        Me.InterfaceTreeView.Location = New System.Drawing.Point(12, 12)
        Me.InterfaceTreeView.Name = "InterfaceTreeView"
        Me.InterfaceTreeView.Size = New System.Drawing.Size(360, 300)
        Me.InterfaceTreeView.TabIndex = 0
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(297, 324)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'cOUT_Automation_Explorer_Dialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 359)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.InterfaceTreeView)
        Me.Name = "cOUT_Automation_Explorer_Dialog"
        Me.ShowInTaskbar = False
        Me.Text = "OUT Automation Explorer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InterfaceTreeView As System.Windows.Forms.TreeView
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
