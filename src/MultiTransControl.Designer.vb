<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiTransControl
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
        Me.cbTransMulti = New System.Windows.Forms.CheckedListBox()
        Me.lstFont = New System.Windows.Forms.ListBox()
        Me.lbListFont = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cbTransMulti
        '
        Me.cbTransMulti.FormattingEnabled = True
        Me.cbTransMulti.Location = New System.Drawing.Point(7, 30)
        Me.cbTransMulti.Name = "cbTransMulti"
        Me.cbTransMulti.Size = New System.Drawing.Size(120, 88)
        Me.cbTransMulti.TabIndex = 0
        '
        'lstFont
        '
        Me.lstFont.FormattingEnabled = True
        Me.lstFont.ItemHeight = 20
        Me.lstFont.Location = New System.Drawing.Point(3, 249)
        Me.lstFont.Name = "lstFont"
        Me.lstFont.Size = New System.Drawing.Size(120, 84)
        Me.lstFont.TabIndex = 1
        '
        'lbListFont
        '
        Me.lbListFont.AutoSize = True
        Me.lbListFont.Location = New System.Drawing.Point(13, 161)
        Me.lbListFont.Name = "lbListFont"
        Me.lbListFont.Size = New System.Drawing.Size(64, 20)
        Me.lbListFont.TabIndex = 2
        Me.lbListFont.Text = "Pilih fon"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Pilih terjemahan/tafsir"
        '
        'MultiTransControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbListFont)
        Me.Controls.Add(Me.lstFont)
        Me.Controls.Add(Me.cbTransMulti)
        Me.Name = "MultiTransControl"
        Me.Size = New System.Drawing.Size(326, 562)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbTransMulti As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstFont As System.Windows.Forms.ListBox
    Friend WithEvents lbListFont As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
