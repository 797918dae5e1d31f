<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class preferences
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDefaultSliceFormat = New System.Windows.Forms.ComboBox()
        Me.cboDefaultGIFColors = New System.Windows.Forms.ComboBox()
        Me.cboDefaultJpegCompression = New System.Windows.Forms.ComboBox()
        Me.cboDrawingMode = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Default slice format:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Default GIF colours:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Default Jpeg quality:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Drawing mode:"
        '
        'cboDefaultSliceFormat
        '
        Me.cboDefaultSliceFormat.Items.AddRange(New Object() {"Jpeg", "GIF", "PNG 8Bit", "PNG 24Bit"})
        Me.cboDefaultSliceFormat.Location = New System.Drawing.Point(130, 12)
        Me.cboDefaultSliceFormat.Name = "cboDefaultSliceFormat"
        Me.cboDefaultSliceFormat.Size = New System.Drawing.Size(230, 21)
        Me.cboDefaultSliceFormat.TabIndex = 0
        '
        'cboDefaultGIFColors
        '
        Me.cboDefaultGIFColors.Items.AddRange(New Object() {"16", "32", "64", "128", "256"})
        Me.cboDefaultGIFColors.Location = New System.Drawing.Point(130, 39)
        Me.cboDefaultGIFColors.Name = "cboDefaultGIFColors"
        Me.cboDefaultGIFColors.Size = New System.Drawing.Size(230, 21)
        Me.cboDefaultGIFColors.TabIndex = 1
        '
        'cboDefaultJpegCompression
        '
        Me.cboDefaultJpegCompression.Location = New System.Drawing.Point(130, 66)
        Me.cboDefaultJpegCompression.Name = "cboDefaultJpegCompression"
        Me.cboDefaultJpegCompression.Size = New System.Drawing.Size(230, 21)
        Me.cboDefaultJpegCompression.TabIndex = 2
        '
        'cboDrawingMode
        '
        Me.cboDrawingMode.Items.AddRange(New Object() {"Revert to Pointer after drawing slice", "Keep drawing slices"})
        Me.cboDrawingMode.Location = New System.Drawing.Point(130, 93)
        Me.cboDrawingMode.Name = "cboDrawingMode"
        Me.cboDrawingMode.Size = New System.Drawing.Size(230, 21)
        Me.cboDrawingMode.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(285, 126)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'preferences
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 161)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboDefaultSliceFormat)
        Me.Controls.Add(Me.cboDefaultGIFColors)
        Me.Controls.Add(Me.cboDefaultJpegCompression)
        Me.Controls.Add(Me.cboDrawingMode)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "preferences"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDefaultSliceFormat As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefaultGIFColors As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefaultJpegCompression As System.Windows.Forms.ComboBox
    Friend WithEvents cboDrawingMode As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button

End Class
