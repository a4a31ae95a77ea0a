<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZIPPlaceIO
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
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Label = New System.Windows.Forms.Label()
        Me.TextBox_ZIP = New System.Windows.Forms.TextBox()
        Me.TextBox_Place = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 3
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel.Controls.Add(Me.Label, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.TextBox_ZIP, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.TextBox_Place, 2, 0)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 1
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(280, 31)
        Me.TableLayoutPanel.TabIndex = 1
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label.Location = New System.Drawing.Point(0, 7)
        Me.Label.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(84, 15)
        Me.Label.TabIndex = 0
        Me.Label.Text = "label"
        '
        'TextBox_ZIP
        '
        Me.TextBox_ZIP.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_ZIP.Location = New System.Drawing.Point(87, 3)
        Me.TextBox_ZIP.Name = "TextBox_ZIP"
        Me.TextBox_ZIP.Size = New System.Drawing.Size(50, 23)
        Me.TextBox_ZIP.TabIndex = 1
        '
        'TextBox_Place
        '
        Me.TextBox_Place.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_Place.Location = New System.Drawing.Point(143, 3)
        Me.TextBox_Place.Name = "TextBox_Place"
        Me.TextBox_Place.Size = New System.Drawing.Size(134, 23)
        Me.TextBox_Place.TabIndex = 2
        '
        'ZIPPlaceIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ZIPPlaceIO"
        Me.Size = New System.Drawing.Size(280, 31)
        Me.TableLayoutPanel.ResumeLayout(false)
        Me.TableLayoutPanel.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Private WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label As System.Windows.Forms.Label
    Private WithEvents TextBox_ZIP As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Place As System.Windows.Forms.TextBox
End Class
