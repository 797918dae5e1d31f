<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DuplicateSlice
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numCopies = New System.Windows.Forms.NumericUpDown()
        Me.rdoAcross = New System.Windows.Forms.RadioButton()
        Me.rdoDown = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.numCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Copies:"
        '
        'numCopies
        '
        Me.numCopies.Location = New System.Drawing.Point(80, 12)
        Me.numCopies.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCopies.Name = "numCopies"
        Me.numCopies.Size = New System.Drawing.Size(60, 20)
        Me.numCopies.TabIndex = 0
        Me.numCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdoAcross
        '
        Me.rdoAcross.AutoSize = True
        Me.rdoAcross.Checked = True
        Me.rdoAcross.Location = New System.Drawing.Point(15, 40)
        Me.rdoAcross.Name = "rdoAcross"
        Me.rdoAcross.Size = New System.Drawing.Size(57, 17)
        Me.rdoAcross.TabIndex = 1
        Me.rdoAcross.TabStop = True
        Me.rdoAcross.Text = "Across"
        Me.rdoAcross.UseVisualStyleBackColor = True
        '
        'rdoDown
        '
        Me.rdoDown.AutoSize = True
        Me.rdoDown.Location = New System.Drawing.Point(90, 40)
        Me.rdoDown.Name = "rdoDown"
        Me.rdoDown.Size = New System.Drawing.Size(53, 17)
        Me.rdoDown.TabIndex = 2
        Me.rdoDown.Text = "Down"
        Me.rdoDown.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(12, 70)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(93, 70)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DuplicateSlice
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(180, 105)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numCopies)
        Me.Controls.Add(Me.rdoAcross)
        Me.Controls.Add(Me.rdoDown)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DuplicateSlice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Duplicate slice"
        CType(Me.numCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoAcross As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDown As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
