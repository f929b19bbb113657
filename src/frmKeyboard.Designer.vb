<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyboard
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
        Me.txtTeks = New System.Windows.Forms.TextBox()
        Me.pnHuruf = New System.Windows.Forms.FlowLayoutPanel()
        Me.btSpasi = New System.Windows.Forms.Button()
        Me.btHapus = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtTeks
        '
        Me.txtTeks.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.txtTeks.Location = New System.Drawing.Point(10, 10)
        Me.txtTeks.Name = "txtTeks"
        Me.txtTeks.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTeks.Size = New System.Drawing.Size(520, 32)
        '
        'pnHuruf
        '
        Me.pnHuruf.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnHuruf.Location = New System.Drawing.Point(10, 50)
        Me.pnHuruf.Name = "pnHuruf"
        Me.pnHuruf.Size = New System.Drawing.Size(520, 200)
        '
        'btSpasi
        '
        Me.btSpasi.Location = New System.Drawing.Point(150, 258)
        Me.btSpasi.Name = "btSpasi"
        Me.btSpasi.Size = New System.Drawing.Size(260, 36)
        Me.btSpasi.Text = "Spasi"
        '
        'btHapus
        '
        Me.btHapus.Location = New System.Drawing.Point(10, 258)
        Me.btHapus.Name = "btHapus"
        Me.btHapus.Size = New System.Drawing.Size(120, 36)
        Me.btHapus.Text = "Hapus"
        '
        'frmKeyboard
        '
        Me.ClientSize = New System.Drawing.Size(540, 305)
        Me.Controls.Add(Me.txtTeks)
        Me.Controls.Add(Me.pnHuruf)
        Me.Controls.Add(Me.btSpasi)
        Me.Controls.Add(Me.btHapus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Papan Ketik Arab"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtTeks As TextBox
    Friend WithEvents pnHuruf As FlowLayoutPanel
    Friend WithEvents btSpasi As Button
    Friend WithEvents btHapus As Button
End Class
