<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Angulum1 = New Angulum.Angulum
        Me.Angulum2 = New Angulum.Angulum
        Me.SuspendLayout()
        '
        'Angulum1
        '
        Me.Angulum1.Antialiasing = True
        Me.Angulum1.BackColor = System.Drawing.Color.White
        Me.Angulum1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Angulum1.Captions = CType(resources.GetObject("Angulum1.Captions"), Angulum.CaptionCollection)
        Me.Angulum1.CirclesAreCircles = True
        Me.Angulum1.Description = "Example of a knob input device."
        Me.Angulum1.EnableRendering = True
        Me.Angulum1.FrameAndBackground = CType(resources.GetObject("Angulum1.FrameAndBackground"), Angulum.FrameAndBackground)
        Me.Angulum1.Location = New System.Drawing.Point(12, 12)
        Me.Angulum1.Name = "Angulum1"
        Me.Angulum1.Scales = CType(resources.GetObject("Angulum1.Scales"), Angulum.ScaleCollection)
        Me.Angulum1.Size = New System.Drawing.Size(147, 128)
        Me.Angulum1.TabIndex = 0
        Me.Angulum1.Template = Angulum.TemplateType.CrossWise
        '
        'Angulum2
        '
        Me.Angulum2.Antialiasing = True
        Me.Angulum2.BackColor = System.Drawing.Color.White
        Me.Angulum2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Angulum2.Captions = CType(resources.GetObject("Angulum2.Captions"), Angulum.CaptionCollection)
        Me.Angulum2.CirclesAreCircles = True
        Me.Angulum2.Description = "The default setting"
        Me.Angulum2.EnableRendering = True
        Me.Angulum2.FrameAndBackground = CType(resources.GetObject("Angulum2.FrameAndBackground"), Angulum.FrameAndBackground)
        Me.Angulum2.Location = New System.Drawing.Point(237, 12)
        Me.Angulum2.Name = "Angulum2"
        Me.Angulum2.Scales = CType(resources.GetObject("Angulum2.Scales"), Angulum.ScaleCollection)
        Me.Angulum2.Size = New System.Drawing.Size(136, 128)
        Me.Angulum2.TabIndex = 1
        Me.Angulum2.Template = Angulum.TemplateType.Default
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 160)
        Me.Controls.Add(Me.Angulum2)
        Me.Controls.Add(Me.Angulum1)
        Me.Name = "Form1"
        Me.Text = "SynchronizedNeedles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Angulum1 As Angulum.Angulum
    Friend WithEvents Angulum2 As Angulum.Angulum

End Class
