<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wndMagnifier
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
        Me.picMagnified = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCurrentX = New System.Windows.Forms.Label()
        Me.lblCurrentY = New System.Windows.Forms.Label()
        CType(Me.picMagnified, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picMagnified
        '
        Me.picMagnified.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.picMagnified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMagnified.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMagnified.Location = New System.Drawing.Point(0, 0)
        Me.picMagnified.Name = "picMagnified"
        Me.picMagnified.Size = New System.Drawing.Size(200, 140)
        Me.picMagnified.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMagnified.TabIndex = 2
        Me.picMagnified.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentX, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentY, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 140)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 28)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(10, 5, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "X:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(110, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 5, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Y:"
        '
        'lblCurrentX
        '
        Me.lblCurrentX.AutoSize = True
        Me.lblCurrentX.Location = New System.Drawing.Point(40, 5)
        Me.lblCurrentX.Margin = New System.Windows.Forms.Padding(10, 5, 3, 0)
        Me.lblCurrentX.Name = "lblCurrentX"
        Me.lblCurrentX.Size = New System.Drawing.Size(13, 13)
        Me.lblCurrentX.TabIndex = 3
        Me.lblCurrentX.Text = "0"
        '
        'lblCurrentY
        '
        Me.lblCurrentY.AutoSize = True
        Me.lblCurrentY.Location = New System.Drawing.Point(140, 5)
        Me.lblCurrentY.Margin = New System.Windows.Forms.Padding(10, 5, 3, 0)
        Me.lblCurrentY.Name = "lblCurrentY"
        Me.lblCurrentY.Size = New System.Drawing.Size(13, 13)
        Me.lblCurrentY.TabIndex = 4
        Me.lblCurrentY.Text = "0"
        '
        'wndMagnifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.picMagnified)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(200, 150)
        Me.Name = "wndMagnifier"
        Me.Size = New System.Drawing.Size(200, 168)
        CType(Me.picMagnified, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picMagnified As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCurrentX As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentY As System.Windows.Forms.Label

End Class
