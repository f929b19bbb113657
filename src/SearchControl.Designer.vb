<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchControl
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
        Me.lstHasil = New System.Windows.Forms.ListBox()
        Me.btSearch = New System.Windows.Forms.Button()
        Me.rbQuran = New System.Windows.Forms.RadioButton()
        Me.rbTranslation = New System.Windows.Forms.RadioButton()
        Me.txtSearchq = New System.Windows.Forms.TextBox()
        Me.cbTranslation = New System.Windows.Forms.ComboBox()
        Me.richDisplay = New System.Windows.Forms.RichTextBox()
        Me.txtTerjemah = New System.Windows.Forms.RichTextBox()
        Me.grRdword = New System.Windows.Forms.GroupBox()
        Me.rdRootWord = New System.Windows.Forms.RadioButton()
        Me.rdWord = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.grRdword.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstHasil
        '
        Me.lstHasil.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstHasil.FormattingEnabled = True
        Me.lstHasil.ItemHeight = 29
        Me.lstHasil.Location = New System.Drawing.Point(10, 333)
        Me.lstHasil.Name = "lstHasil"
        Me.lstHasil.Size = New System.Drawing.Size(372, 178)
        Me.lstHasil.TabIndex = 0
        '
        'btSearch
        '
        Me.btSearch.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSearch.Location = New System.Drawing.Point(258, 216)
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(117, 41)
        Me.btSearch.TabIndex = 1
        Me.btSearch.Text = "Cari"
        Me.btSearch.UseVisualStyleBackColor = True
        '
        'rbQuran
        '
        Me.rbQuran.AutoSize = True
        Me.rbQuran.Checked = True
        Me.rbQuran.Font = New System.Drawing.Font("LPMQ Isep Misbah", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbQuran.Location = New System.Drawing.Point(36, 0)
        Me.rbQuran.Name = "rbQuran"
        Me.rbQuran.Size = New System.Drawing.Size(127, 49)
        Me.rbQuran.TabIndex = 2
        Me.rbQuran.TabStop = True
        Me.rbQuran.Text = "القران الكريم"
        Me.rbQuran.UseVisualStyleBackColor = True
        '
        'rbTranslation
        '
        Me.rbTranslation.AutoSize = True
        Me.rbTranslation.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTranslation.Location = New System.Drawing.Point(220, 14)
        Me.rbTranslation.Name = "rbTranslation"
        Me.rbTranslation.Size = New System.Drawing.Size(143, 28)
        Me.rbTranslation.TabIndex = 3
        Me.rbTranslation.Text = "Terjemahan"
        Me.rbTranslation.UseVisualStyleBackColor = True
        '
        'txtSearchq
        '
        Me.txtSearchq.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchq.Location = New System.Drawing.Point(10, 103)
        Me.txtSearchq.Multiline = True
        Me.txtSearchq.Name = "txtSearchq"
        Me.txtSearchq.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSearchq.Size = New System.Drawing.Size(372, 91)
        Me.txtSearchq.TabIndex = 4
        '
        'cbTranslation
        '
        Me.cbTranslation.CausesValidation = False
        Me.cbTranslation.Enabled = False
        Me.cbTranslation.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.cbTranslation.FormattingEnabled = True
        Me.cbTranslation.Location = New System.Drawing.Point(10, 50)
        Me.cbTranslation.Name = "cbTranslation"
        Me.cbTranslation.Size = New System.Drawing.Size(367, 32)
        Me.cbTranslation.TabIndex = 7
        Me.cbTranslation.Text = "Terjemah Elvitro 2019"
        '
        'richDisplay
        '
        Me.richDisplay.Font = New System.Drawing.Font("LPMQ Isep Misbah", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.richDisplay.Location = New System.Drawing.Point(10, 528)
        Me.richDisplay.Name = "richDisplay"
        Me.richDisplay.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.richDisplay.Size = New System.Drawing.Size(372, 222)
        Me.richDisplay.TabIndex = 8
        Me.richDisplay.Text = ""
        '
        'txtTerjemah
        '
        Me.txtTerjemah.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtTerjemah.Location = New System.Drawing.Point(10, 528)
        Me.txtTerjemah.Name = "txtTerjemah"
        Me.txtTerjemah.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtTerjemah.Size = New System.Drawing.Size(372, 222)
        Me.txtTerjemah.TabIndex = 9
        Me.txtTerjemah.Text = ""
        '
        'grRdword
        '
        Me.grRdword.Controls.Add(Me.rdRootWord)
        Me.grRdword.Controls.Add(Me.rdWord)
        Me.grRdword.Location = New System.Drawing.Point(8, 756)
        Me.grRdword.Name = "grRdword"
        Me.grRdword.Size = New System.Drawing.Size(367, 45)
        Me.grRdword.TabIndex = 10
        Me.grRdword.TabStop = False
        Me.grRdword.Visible = False
        '
        'rdRootWord
        '
        Me.rdRootWord.AutoSize = True
        Me.rdRootWord.Location = New System.Drawing.Point(110, 15)
        Me.rdRootWord.Name = "rdRootWord"
        Me.rdRootWord.Size = New System.Drawing.Size(111, 24)
        Me.rdRootWord.TabIndex = 12
        Me.rdRootWord.Text = "Root Word"
        Me.rdRootWord.UseVisualStyleBackColor = True
        Me.rdRootWord.Visible = False
        '
        'rdWord
        '
        Me.rdWord.AutoSize = True
        Me.rdWord.Checked = True
        Me.rdWord.Location = New System.Drawing.Point(26, 15)
        Me.rdWord.Name = "rdWord"
        Me.rdWord.Size = New System.Drawing.Size(72, 24)
        Me.rdWord.TabIndex = 11
        Me.rdWord.TabStop = True
        Me.rdWord.Text = "Word"
        Me.rdWord.UseVisualStyleBackColor = True
        Me.rdWord.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 285)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 24)
        Me.Label1.TabIndex = 11
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.keyboard
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(10, 217)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(117, 41)
        Me.Button2.TabIndex = 6
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SearchControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grRdword)
        Me.Controls.Add(Me.txtTerjemah)
        Me.Controls.Add(Me.richDisplay)
        Me.Controls.Add(Me.cbTranslation)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtSearchq)
        Me.Controls.Add(Me.rbTranslation)
        Me.Controls.Add(Me.rbQuran)
        Me.Controls.Add(Me.btSearch)
        Me.Controls.Add(Me.lstHasil)
        Me.Name = "SearchControl"
        Me.Size = New System.Drawing.Size(392, 809)
        Me.grRdword.ResumeLayout(False)
        Me.grRdword.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstHasil As System.Windows.Forms.ListBox
    Friend WithEvents btSearch As System.Windows.Forms.Button
    Friend WithEvents rbQuran As System.Windows.Forms.RadioButton
    Friend WithEvents rbTranslation As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearchq As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cbTranslation As System.Windows.Forms.ComboBox
    Friend WithEvents richDisplay As System.Windows.Forms.RichTextBox
    Friend WithEvents txtTerjemah As System.Windows.Forms.RichTextBox
    Friend WithEvents grRdword As System.Windows.Forms.GroupBox
    Friend WithEvents rdRootWord As System.Windows.Forms.RadioButton
    Friend WithEvents rdWord As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
