<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.lbNama = New System.Windows.Forms.Label()
        Me.lbVersi = New System.Windows.Forms.Label()
        Me.btOK = New System.Windows.Forms.Button()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbLogo
        '
        Me.pbLogo.Image = My.Resources.Resources.elvitro_quran
        Me.pbLogo.Location = New System.Drawing.Point(12, 12)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(96, 96)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogo.TabStop = False
        '
        'lbNama
        '
        Me.lbNama.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbNama.Location = New System.Drawing.Point(120, 20)
        Me.lbNama.Name = "lbNama"
        Me.lbNama.Size = New System.Drawing.Size(300, 30)
        '
        'lbVersi
        '
        Me.lbVersi.Location = New System.Drawing.Point(120, 60)
        Me.lbVersi.Name = "lbVersi"
        Me.lbVersi.Size = New System.Drawing.Size(300, 24)
        '
        'btOK
        '
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Location = New System.Drawing.Point(330, 100)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(90, 30)
        Me.btOK.Text = "OK"
        '
        'About
        '
        Me.AcceptButton = Me.btOK
        Me.ClientSize = New System.Drawing.Size(440, 145)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.lbNama)
        Me.Controls.Add(Me.lbVersi)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tentang Quran Elvitro"
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pbLogo As PictureBox
    Friend WithEvents lbNama As Label
    Friend WithEvents lbVersi As Label
    Friend WithEvents btOK As Button
End Class
