<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wndSliceProperties
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSliceName = New System.Windows.Forms.TextBox()
        Me.cboSliceType = New System.Windows.Forms.ComboBox()
        Me.numSliceCompression = New System.Windows.Forms.ComboBox()
        Me.numSliceX = New System.Windows.Forms.NumericUpDown()
        Me.numSliceY = New System.Windows.Forms.NumericUpDown()
        Me.numSliceWidth = New System.Windows.Forms.NumericUpDown()
        Me.numSliceHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblFileSize = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numSliceX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSliceY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSliceWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSliceHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSliceName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboSliceType, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.numSliceCompression, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.numSliceX, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.numSliceY, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.numSliceWidth, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.numSliceHeight, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFileSize, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPreview, 2, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Enabled = False
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 160)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Name:"
        '
        'txtSliceName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtSliceName, 3)
        Me.txtSliceName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSliceName.Name = "txtSliceName"
        Me.txtSliceName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Format:"
        '
        'cboSliceType
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboSliceType, 3)
        Me.cboSliceType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSliceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSliceType.Items.AddRange(New Object() {"Jpeg", "GIF", "PNG 8Bit", "PNG 24Bit"})
        Me.cboSliceType.Name = "cboSliceType"
        Me.cboSliceType.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Quality:"
        '
        'numSliceCompression
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.numSliceCompression, 3)
        Me.numSliceCompression.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numSliceCompression.Name = "numSliceCompression"
        Me.numSliceCompression.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "X:"
        '
        'numSliceX
        '
        Me.numSliceX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numSliceX.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numSliceX.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.numSliceX.Name = "numSliceX"
        Me.numSliceX.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Y:"
        '
        'numSliceY
        '
        Me.numSliceY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numSliceY.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numSliceY.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.numSliceY.Name = "numSliceY"
        Me.numSliceY.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Width:"
        '
        'numSliceWidth
        '
        Me.numSliceWidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numSliceWidth.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numSliceWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSliceWidth.Name = "numSliceWidth"
        Me.numSliceWidth.TabIndex = 6
        Me.numSliceWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Height:"
        '
        'numSliceHeight
        '
        Me.numSliceHeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numSliceHeight.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numSliceHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSliceHeight.Name = "numSliceHeight"
        Me.numSliceHeight.TabIndex = 7
        Me.numSliceHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblFileSize
        '
        Me.lblFileSize.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblFileSize, 2)
        Me.lblFileSize.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Text = "Size:  -- Kb"
        '
        'btnPreview
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnPreview, 2)
        Me.btnPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.TabIndex = 8
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'wndSliceProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "wndSliceProperties"
        Me.Size = New System.Drawing.Size(200, 160)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.numSliceX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSliceY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSliceWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSliceHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSliceName As System.Windows.Forms.TextBox
    Friend WithEvents cboSliceType As System.Windows.Forms.ComboBox
    Friend WithEvents numSliceCompression As System.Windows.Forms.ComboBox
    Friend WithEvents numSliceX As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSliceY As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSliceWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSliceHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button

End Class
