<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextDataIO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextDataIO))
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Label = New System.Windows.Forms.Label()
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel.SuspendLayout
        Me.SuspendLayout
        '
        'TableLayoutPanel
        '
        resources.ApplyResources(Me.TableLayoutPanel, "TableLayoutPanel")
        Me.TableLayoutPanel.Controls.Add(Me.Label, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.TextBox, 1, 0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        '
        'Label
        '
        resources.ApplyResources(Me.Label, "Label")
        Me.Label.Name = "Label"
        '
        'TextBox
        '
        resources.ApplyResources(Me.TextBox, "TextBox")
        Me.TextBox.Name = "TextBox"
        '
        'TextDataIO
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.Name = "TextDataIO"
        Me.TableLayoutPanel.ResumeLayout(false)
        Me.TableLayoutPanel.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Private WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label As System.Windows.Forms.Label
    Private WithEvents TextBox As System.Windows.Forms.TextBox

End Class
