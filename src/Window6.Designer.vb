<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Window6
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 80)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your sequence is closest to a tropical root-knot nematode: Meloidogyne luci, incognita, javanica, inornata or arenaria." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These species are told apart with NAD5 or CYTB. Please identify the sample's NAD5 or CYTB sequence."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(60, 108)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(170, 26)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "NAD5 identification"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(258, 108)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 26)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "CYTB identification"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Window6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 150)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Window6"
        Me.Text = "Tropical root-knot nematodes identification"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
