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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.s = New AxBARCODESCANXLib.AxBarcodeScanX()
        Me.log = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.s, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        's
        '
        Me.s.Enabled = True
        Me.s.Location = New System.Drawing.Point(12, 14)
        Me.s.Margin = New System.Windows.Forms.Padding(2)
        Me.s.Name = "s"
        Me.s.OcxState = CType(resources.GetObject("s.OcxState"), System.Windows.Forms.AxHost.State)
        Me.s.Size = New System.Drawing.Size(690, 389)
        Me.s.TabIndex = 0
        '
        'log
        '
        Me.log.Location = New System.Drawing.Point(706, 12)
        Me.log.Margin = New System.Windows.Forms.Padding(2)
        Me.log.Multiline = True
        Me.log.Name = "log"
        Me.log.Size = New System.Drawing.Size(152, 389)
        Me.log.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(255, 407)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 27)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Decode"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 407)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(136, 27)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Load image"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(395, 407)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 27)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Decode PDF417"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 440)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.log)
        Me.Controls.Add(Me.s)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form1"
        Me.Text = "BarcodeScanX sample"
        CType(Me.s, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents s As AxBARCODESCANXLib.AxBarcodeScanX
    Friend WithEvents log As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
