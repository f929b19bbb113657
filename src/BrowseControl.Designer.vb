<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrowseControl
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
        Me.components = New System.ComponentModel.Container()
        Me.lstSurat = New System.Windows.Forms.ListBox()
        Me.lstAyat = New System.Windows.Forms.ListBox()
        Me.txtTerjemah = New System.Windows.Forms.TextBox()
        Me.lstTranslation = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.lbExtent = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSurah = New System.Windows.Forms.Button()
        Me.btntema = New System.Windows.Forms.Button()
        Me.lstTema = New System.Windows.Forms.ListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lstSurat
        '
        Me.lstSurat.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSurat.FormattingEnabled = True
        Me.lstSurat.ItemHeight = 25
        Me.lstSurat.Location = New System.Drawing.Point(7, 54)
        Me.lstSurat.Name = "lstSurat"
        Me.lstSurat.Size = New System.Drawing.Size(296, 129)
        Me.lstSurat.TabIndex = 0
        '
        'lstAyat
        '
        Me.lstAyat.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAyat.FormattingEnabled = True
        Me.lstAyat.ItemHeight = 25
        Me.lstAyat.Location = New System.Drawing.Point(10, 214)
        Me.lstAyat.Name = "lstAyat"
        Me.lstAyat.Size = New System.Drawing.Size(70, 129)
        Me.lstAyat.TabIndex = 1
        '
        'txtTerjemah
        '
        Me.txtTerjemah.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerjemah.Location = New System.Drawing.Point(7, 593)
        Me.txtTerjemah.Multiline = True
        Me.txtTerjemah.Name = "txtTerjemah"
        Me.txtTerjemah.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTerjemah.Size = New System.Drawing.Size(293, 174)
        Me.txtTerjemah.TabIndex = 3
        '
        'lstTranslation
        '
        Me.lstTranslation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTranslation.FormattingEnabled = True
        Me.lstTranslation.ItemHeight = 25
        Me.lstTranslation.Location = New System.Drawing.Point(83, 214)
        Me.lstTranslation.Name = "lstTranslation"
        Me.lstTranslation.Size = New System.Drawing.Size(220, 129)
        Me.lstTranslation.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Ayat"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Terjemahan/Tafsir"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Surah"
        '
        'txtDisplay
        '
        Me.txtDisplay.Font = New System.Drawing.Font("LPMQ Isep Misbah", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.Location = New System.Drawing.Point(10, 383)
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisplay.Size = New System.Drawing.Size(293, 174)
        Me.txtDisplay.TabIndex = 8
        '
        'lbExtent
        '
        Me.lbExtent.AutoSize = True
        Me.lbExtent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExtent.Location = New System.Drawing.Point(6, 571)
        Me.lbExtent.Name = "lbExtent"
        Me.lbExtent.Size = New System.Drawing.Size(125, 19)
        Me.lbExtent.TabIndex = 10
        Me.lbExtent.Text = "Terjemah/Tafsir"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 353)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 19)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Ayat Al-Qur’an"
        '
        'btnSurah
        '
        Me.btnSurah.Location = New System.Drawing.Point(0, 3)
        Me.btnSurah.Name = "btnSurah"
        Me.btnSurah.Size = New System.Drawing.Size(142, 28)
        Me.btnSurah.TabIndex = 12
        Me.btnSurah.Text = "Nama Surah"
        Me.btnSurah.UseVisualStyleBackColor = True
        Me.btnSurah.Visible = False
        '
        'btntema
        '
        Me.btntema.Location = New System.Drawing.Point(158, 3)
        Me.btntema.Name = "btntema"
        Me.btntema.Size = New System.Drawing.Size(145, 28)
        Me.btntema.TabIndex = 13
        Me.btntema.Text = "Tema Quran"
        Me.btntema.UseVisualStyleBackColor = True
        '
        'lstTema
        '
        Me.lstTema.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTema.FormattingEnabled = True
        Me.lstTema.HorizontalScrollbar = True
        Me.lstTema.ItemHeight = 29
        Me.lstTema.Location = New System.Drawing.Point(7, 99)
        Me.lstTema.Name = "lstTema"
        Me.lstTema.Size = New System.Drawing.Size(296, 352)
        Me.lstTema.TabIndex = 14
        Me.lstTema.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(7, 57)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(296, 36)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'BrowseControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lstTema)
        Me.Controls.Add(Me.btntema)
        Me.Controls.Add(Me.btnSurah)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbExtent)
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstTranslation)
        Me.Controls.Add(Me.txtTerjemah)
        Me.Controls.Add(Me.lstAyat)
        Me.Controls.Add(Me.lstSurat)
        Me.Location = New System.Drawing.Point(10, 10)
        Me.Name = "BrowseControl"
        Me.Size = New System.Drawing.Size(323, 830)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstSurat As ListBox
    Friend WithEvents lstAyat As ListBox
    Friend WithEvents txtTerjemah As TextBox
    Friend WithEvents lstTranslation As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtDisplay As TextBox
    Friend WithEvents lbExtent As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnSurah As Button
    Friend WithEvents btntema As Button
    Friend WithEvents lstTema As ListBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Timer1 As Timer
End Class
