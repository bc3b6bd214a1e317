<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    Me.UiButton1 = New Janus.Windows.EditControls.UIButton
    Me.UiCheckBox1 = New Janus.Windows.EditControls.UICheckBox
    Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
    Me.UiProgressBar1 = New Janus.Windows.EditControls.UIProgressBar
    Me.UiRadioButton1 = New Janus.Windows.EditControls.UIRadioButton
    Me.EditBox1 = New Janus.Windows.GridEX.EditControls.EditBox
    Me.UiComboBox1 = New Janus.Windows.EditControls.UIComboBox
    CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'UiButton1
    '
    Me.UiButton1.Location = New System.Drawing.Point(275, 205)
    Me.UiButton1.Name = "UiButton1"
    Me.UiButton1.Size = New System.Drawing.Size(75, 23)
    Me.UiButton1.TabIndex = 0
    Me.UiButton1.Text = "UiButton1"
    '
    'UiCheckBox1
    '
    Me.UiCheckBox1.Location = New System.Drawing.Point(106, 118)
    Me.UiCheckBox1.Name = "UiCheckBox1"
    Me.UiCheckBox1.Size = New System.Drawing.Size(104, 23)
    Me.UiCheckBox1.TabIndex = 1
    Me.UiCheckBox1.Text = "UiCheckBox1"
    '
    'UiGroupBox1
    '
    Me.UiGroupBox1.Location = New System.Drawing.Point(156, 279)
    Me.UiGroupBox1.Name = "UiGroupBox1"
    Me.UiGroupBox1.Size = New System.Drawing.Size(200, 100)
    Me.UiGroupBox1.TabIndex = 2
    Me.UiGroupBox1.Text = "UiGroupBox1"
    '
    'UiProgressBar1
    '
    Me.UiProgressBar1.Location = New System.Drawing.Point(74, 218)
    Me.UiProgressBar1.Name = "UiProgressBar1"
    Me.UiProgressBar1.Size = New System.Drawing.Size(75, 23)
    Me.UiProgressBar1.TabIndex = 3
    '
    'UiRadioButton1
    '
    Me.UiRadioButton1.Location = New System.Drawing.Point(62, 302)
    Me.UiRadioButton1.Name = "UiRadioButton1"
    Me.UiRadioButton1.Size = New System.Drawing.Size(104, 23)
    Me.UiRadioButton1.TabIndex = 4
    Me.UiRadioButton1.Text = "UiRadioButton1"
    '
    'EditBox1
    '
    Me.EditBox1.Location = New System.Drawing.Point(87, 368)
    Me.EditBox1.Name = "EditBox1"
    Me.EditBox1.Size = New System.Drawing.Size(100, 20)
    Me.EditBox1.TabIndex = 5
    '
    'UiComboBox1
    '
    Me.UiComboBox1.Location = New System.Drawing.Point(152, 177)
    Me.UiComboBox1.Name = "UiComboBox1"
    Me.UiComboBox1.Size = New System.Drawing.Size(103, 20)
    Me.UiComboBox1.TabIndex = 6
    Me.UiComboBox1.Text = "UiComboBox1"
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(800, 450)
    Me.Controls.Add(Me.UiComboBox1)
    Me.Controls.Add(Me.EditBox1)
    Me.Controls.Add(Me.UiRadioButton1)
    Me.Controls.Add(Me.UiProgressBar1)
    Me.Controls.Add(Me.UiGroupBox1)
    Me.Controls.Add(Me.UiCheckBox1)
    Me.Controls.Add(Me.UiButton1)
    Me.Name = "Form1"
    Me.Text = "Form1"
    CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents UiButton1 As Janus.Windows.EditControls.UIButton
  Friend WithEvents UiCheckBox1 As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
  Friend WithEvents UiProgressBar1 As Janus.Windows.EditControls.UIProgressBar
  Friend WithEvents UiRadioButton1 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents EditBox1 As Janus.Windows.GridEX.EditControls.EditBox
  Friend WithEvents UiComboBox1 As Janus.Windows.EditControls.UIComboBox
End Class
