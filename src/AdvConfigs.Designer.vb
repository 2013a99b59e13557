<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvConfigs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdvConfigs))
        Me.comboBoxRegionLayout = New System.Windows.Forms.ComboBox()
        Me.labelRegion = New System.Windows.Forms.Label()
        Me.labelSPCharacters = New System.Windows.Forms.Label()
        Me.textBoxSPCharacters = New System.Windows.Forms.TextBox()
        Me.textBoxFormatsInfo = New System.Windows.Forms.TextBox()
        Me.labelGameIDLayout = New System.Windows.Forms.Label()
        Me.comboBoxGameIDLayout = New System.Windows.Forms.ComboBox()
        Me.labelCase = New System.Windows.Forms.Label()
        Me.comboBoxCase = New System.Windows.Forms.ComboBox()
        Me.labelFormatsInfo = New System.Windows.Forms.Label()
        Me.labelFormat = New System.Windows.Forms.Label()
        Me.comboBoxFormatsProfile = New System.Windows.Forms.ComboBox()
        Me.buttonAdd = New System.Windows.Forms.Button()
        Me.buttonDel = New System.Windows.Forms.Button()
        Me.textBoxFormatsProfilePreview = New System.Windows.Forms.TextBox()
        Me.textBoxMove = New System.Windows.Forms.TextBox()
        Me.checkBoxMove = New System.Windows.Forms.CheckBox()
        Me.labelGenreLayout = New System.Windows.Forms.Label()
        Me.comboBoxGenreLayout = New System.Windows.Forms.ComboBox()
        Me.labelLangLayout = New System.Windows.Forms.Label()
        Me.comboBoxLangLayout = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'comboBoxRegionLayout
        '
        Me.comboBoxRegionLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.comboBoxRegionLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxRegionLayout.FormattingEnabled = True
        Me.comboBoxRegionLayout.Items.AddRange(New Object() {"#", "R#", "Region#", "REGION#", "US\EU\JP\AS\KO", "NTSC-U\PAL\NTSC-J", "USA\EUR\ASIA\KOR\JPN"})
        Me.comboBoxRegionLayout.Location = New System.Drawing.Point(12, 26)
        Me.comboBoxRegionLayout.Name = "comboBoxRegionLayout"
        Me.comboBoxRegionLayout.Size = New System.Drawing.Size(158, 21)
        Me.comboBoxRegionLayout.TabIndex = 2
        '
        'labelRegion
        '
        Me.labelRegion.AutoSize = True
        Me.labelRegion.Location = New System.Drawing.Point(9, 10)
        Me.labelRegion.Name = "labelRegion"
        Me.labelRegion.Size = New System.Drawing.Size(77, 13)
        Me.labelRegion.TabIndex = 3
        Me.labelRegion.Text = "Region layout:"
        '
        'labelSPCharacters
        '
        Me.labelSPCharacters.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelSPCharacters.AutoSize = True
        Me.labelSPCharacters.Location = New System.Drawing.Point(9, 219)
        Me.labelSPCharacters.Name = "labelSPCharacters"
        Me.labelSPCharacters.Size = New System.Drawing.Size(333, 13)
        Me.labelSPCharacters.TabIndex = 4
        Me.labelSPCharacters.Text = "Replace special characters\texts with: ( see readme for more infos )"
        '
        'textBoxSPCharacters
        '
        Me.textBoxSPCharacters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textBoxSPCharacters.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.textBoxSPCharacters.Location = New System.Drawing.Point(12, 236)
        Me.textBoxSPCharacters.Name = "textBoxSPCharacters"
        Me.textBoxSPCharacters.Size = New System.Drawing.Size(535, 20)
        Me.textBoxSPCharacters.TabIndex = 5
        Me.textBoxSPCharacters.Text = "%SP%>%NONE%"
        '
        'textBoxFormatsInfo
        '
        Me.textBoxFormatsInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textBoxFormatsInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.textBoxFormatsInfo.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.textBoxFormatsInfo.Location = New System.Drawing.Point(178, 26)
        Me.textBoxFormatsInfo.Multiline = True
        Me.textBoxFormatsInfo.Name = "textBoxFormatsInfo"
        Me.textBoxFormatsInfo.ReadOnly = True
        Me.textBoxFormatsInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.textBoxFormatsInfo.Size = New System.Drawing.Size(369, 186)
        Me.textBoxFormatsInfo.TabIndex = 8
        Me.textBoxFormatsInfo.Text = resources.GetString("textBoxFormatsInfo.Text")
        Me.textBoxFormatsInfo.WordWrap = False
        '
        'labelGameIDLayout
        '
        Me.labelGameIDLayout.AutoSize = True
        Me.labelGameIDLayout.Location = New System.Drawing.Point(9, 51)
        Me.labelGameIDLayout.Name = "labelGameIDLayout"
        Me.labelGameIDLayout.Size = New System.Drawing.Size(85, 13)
        Me.labelGameIDLayout.TabIndex = 10
        Me.labelGameIDLayout.Text = "Game ID layout:"
        '
        'comboBoxGameIDLayout
        '
        Me.comboBoxGameIDLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.comboBoxGameIDLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxGameIDLayout.FormattingEnabled = True
        Me.comboBoxGameIDLayout.Items.AddRange(New Object() {"XXXX#####", "XXXX-#####", "XXXX_#####"})
        Me.comboBoxGameIDLayout.Location = New System.Drawing.Point(12, 67)
        Me.comboBoxGameIDLayout.Name = "comboBoxGameIDLayout"
        Me.comboBoxGameIDLayout.Size = New System.Drawing.Size(158, 21)
        Me.comboBoxGameIDLayout.TabIndex = 9
        '
        'labelCase
        '
        Me.labelCase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelCase.AutoSize = True
        Me.labelCase.Location = New System.Drawing.Point(9, 175)
        Me.labelCase.Name = "labelCase"
        Me.labelCase.Size = New System.Drawing.Size(70, 13)
        Me.labelCase.TabIndex = 12
        Me.labelCase.Text = "Output case:"
        '
        'comboBoxCase
        '
        Me.comboBoxCase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comboBoxCase.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.comboBoxCase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxCase.FormattingEnabled = True
        Me.comboBoxCase.Items.AddRange(New Object() {"Default Case", "Upper Case", "Lower Case"})
        Me.comboBoxCase.Location = New System.Drawing.Point(12, 191)
        Me.comboBoxCase.Name = "comboBoxCase"
        Me.comboBoxCase.Size = New System.Drawing.Size(158, 21)
        Me.comboBoxCase.TabIndex = 11
        '
        'labelFormatsInfo
        '
        Me.labelFormatsInfo.AutoSize = True
        Me.labelFormatsInfo.Location = New System.Drawing.Point(176, 10)
        Me.labelFormatsInfo.Name = "labelFormatsInfo"
        Me.labelFormatsInfo.Size = New System.Drawing.Size(206, 13)
        Me.labelFormatsInfo.TabIndex = 13
        Me.labelFormatsInfo.Text = "Available Parameters: ( Insensitive case )"
        '
        'labelFormat
        '
        Me.labelFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelFormat.AutoSize = True
        Me.labelFormat.Location = New System.Drawing.Point(9, 308)
        Me.labelFormat.Name = "labelFormat"
        Me.labelFormat.Size = New System.Drawing.Size(113, 13)
        Me.labelFormat.TabIndex = 14
        Me.labelFormat.Text = "Output format profile:"
        '
        'comboBoxFormatsProfile
        '
        Me.comboBoxFormatsProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboBoxFormatsProfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.comboBoxFormatsProfile.ForeColor = System.Drawing.Color.Black
        Me.comboBoxFormatsProfile.FormattingEnabled = True
        Me.comboBoxFormatsProfile.Items.AddRange(New Object() {"%NAME%", "%REGION%", "%ID%", "%CRC32%", "%DIRNAME%", "%FILENAME%", "%DATE%", "%GROUP%", "%SOURCE%", "%DUMP%", "%GENRE%", "%TAG%", "%PUBLISHER%", "%LANG%", "%FORMAT%", "%VCRC32%", "%PL%", "%FW%", "", "%ID% %REGION%", "%ID% %NAME% %REGION%", "%ID% %REGION% %NAME%", "%NAME% %ID%", "%NAME% %ID% %REGION%", "%NAME% %REGION%", "%NAME% %REGION% %ID%"})
        Me.comboBoxFormatsProfile.Location = New System.Drawing.Point(12, 324)
        Me.comboBoxFormatsProfile.Name = "comboBoxFormatsProfile"
        Me.comboBoxFormatsProfile.Size = New System.Drawing.Size(443, 21)
        Me.comboBoxFormatsProfile.TabIndex = 15
        '
        'buttonAdd
        '
        Me.buttonAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAdd.Location = New System.Drawing.Point(461, 323)
        Me.buttonAdd.Name = "buttonAdd"
        Me.buttonAdd.Size = New System.Drawing.Size(40, 23)
        Me.buttonAdd.TabIndex = 16
        Me.buttonAdd.Text = "Add"
        Me.buttonAdd.UseVisualStyleBackColor = True
        '
        'buttonDel
        '
        Me.buttonDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonDel.Location = New System.Drawing.Point(507, 323)
        Me.buttonDel.Name = "buttonDel"
        Me.buttonDel.Size = New System.Drawing.Size(40, 23)
        Me.buttonDel.TabIndex = 17
        Me.buttonDel.Text = "Del"
        Me.buttonDel.UseVisualStyleBackColor = True
        '
        'textBoxFormatsProfilePreview
        '
        Me.textBoxFormatsProfilePreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textBoxFormatsProfilePreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.textBoxFormatsProfilePreview.Location = New System.Drawing.Point(12, 352)
        Me.textBoxFormatsProfilePreview.Name = "textBoxFormatsProfilePreview"
        Me.textBoxFormatsProfilePreview.ReadOnly = True
        Me.textBoxFormatsProfilePreview.Size = New System.Drawing.Size(535, 20)
        Me.textBoxFormatsProfilePreview.TabIndex = 18
        '
        'textBoxMove
        '
        Me.textBoxMove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textBoxMove.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.textBoxMove.Enabled = False
        Me.textBoxMove.Location = New System.Drawing.Point(12, 282)
        Me.textBoxMove.Name = "textBoxMove"
        Me.textBoxMove.Size = New System.Drawing.Size(535, 20)
        Me.textBoxMove.TabIndex = 19
        Me.textBoxMove.Text = "%CFD%\%REGION%"
        '
        'checkBoxMove
        '
        Me.checkBoxMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkBoxMove.AutoSize = True
        Me.checkBoxMove.Location = New System.Drawing.Point(12, 262)
        Me.checkBoxMove.Name = "checkBoxMove"
        Me.checkBoxMove.Size = New System.Drawing.Size(365, 17)
        Me.checkBoxMove.TabIndex = 20
        Me.checkBoxMove.Text = "Move files into folders under current file\root directory after renaming:"
        Me.checkBoxMove.UseVisualStyleBackColor = True
        '
        'labelGenreLayout
        '
        Me.labelGenreLayout.AutoSize = True
        Me.labelGenreLayout.Location = New System.Drawing.Point(9, 92)
        Me.labelGenreLayout.Name = "labelGenreLayout"
        Me.labelGenreLayout.Size = New System.Drawing.Size(73, 13)
        Me.labelGenreLayout.TabIndex = 22
        Me.labelGenreLayout.Text = "Genre layout:"
        '
        'comboBoxGenreLayout
        '
        Me.comboBoxGenreLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.comboBoxGenreLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxGenreLayout.FormattingEnabled = True
        Me.comboBoxGenreLayout.Items.AddRange(New Object() {"General » Specific", "General", "Specific"})
        Me.comboBoxGenreLayout.Location = New System.Drawing.Point(12, 108)
        Me.comboBoxGenreLayout.Name = "comboBoxGenreLayout"
        Me.comboBoxGenreLayout.Size = New System.Drawing.Size(158, 21)
        Me.comboBoxGenreLayout.TabIndex = 21
        '
        'labelLangLayout
        '
        Me.labelLangLayout.AutoSize = True
        Me.labelLangLayout.Location = New System.Drawing.Point(9, 133)
        Me.labelLangLayout.Name = "labelLangLayout"
        Me.labelLangLayout.Size = New System.Drawing.Size(96, 13)
        Me.labelLangLayout.TabIndex = 24
        Me.labelLangLayout.Text = "Languages layout:"
        '
        'comboBoxLangLayout
        '
        Me.comboBoxLangLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.comboBoxLangLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxLangLayout.FormattingEnabled = True
        Me.comboBoxLangLayout.Items.AddRange(New Object() {"Default name", "Two-letter codes", "Three-letter codes"})
        Me.comboBoxLangLayout.Location = New System.Drawing.Point(12, 149)
        Me.comboBoxLangLayout.Name = "comboBoxLangLayout"
        Me.comboBoxLangLayout.Size = New System.Drawing.Size(158, 21)
        Me.comboBoxLangLayout.TabIndex = 23
        '
        'AdvConfigs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(559, 386)
        Me.Controls.Add(Me.labelLangLayout)
        Me.Controls.Add(Me.comboBoxLangLayout)
        Me.Controls.Add(Me.labelGenreLayout)
        Me.Controls.Add(Me.comboBoxGenreLayout)
        Me.Controls.Add(Me.checkBoxMove)
        Me.Controls.Add(Me.textBoxMove)
        Me.Controls.Add(Me.textBoxFormatsProfilePreview)
        Me.Controls.Add(Me.buttonDel)
        Me.Controls.Add(Me.buttonAdd)
        Me.Controls.Add(Me.comboBoxFormatsProfile)
        Me.Controls.Add(Me.labelFormat)
        Me.Controls.Add(Me.labelFormatsInfo)
        Me.Controls.Add(Me.labelCase)
        Me.Controls.Add(Me.comboBoxCase)
        Me.Controls.Add(Me.labelGameIDLayout)
        Me.Controls.Add(Me.comboBoxGameIDLayout)
        Me.Controls.Add(Me.textBoxFormatsInfo)
        Me.Controls.Add(Me.textBoxSPCharacters)
        Me.Controls.Add(Me.labelSPCharacters)
        Me.Controls.Add(Me.labelRegion)
        Me.Controls.Add(Me.comboBoxRegionLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(565, 415)
        Me.Name = "AdvConfigs"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advance Configurations"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents comboBoxRegionLayout As System.Windows.Forms.ComboBox
    Friend WithEvents labelRegion As System.Windows.Forms.Label
    Friend WithEvents labelSPCharacters As System.Windows.Forms.Label
    Friend WithEvents textBoxSPCharacters As System.Windows.Forms.TextBox
    Friend WithEvents textBoxFormatsInfo As System.Windows.Forms.TextBox
    Friend WithEvents labelGameIDLayout As System.Windows.Forms.Label
    Friend WithEvents comboBoxGameIDLayout As System.Windows.Forms.ComboBox
    Friend WithEvents labelCase As System.Windows.Forms.Label
    Friend WithEvents comboBoxCase As System.Windows.Forms.ComboBox
    Friend WithEvents labelFormatsInfo As System.Windows.Forms.Label
    Friend WithEvents labelFormat As System.Windows.Forms.Label
    Friend WithEvents comboBoxFormatsProfile As System.Windows.Forms.ComboBox
    Friend WithEvents buttonAdd As System.Windows.Forms.Button
    Friend WithEvents buttonDel As System.Windows.Forms.Button
    Friend WithEvents textBoxFormatsProfilePreview As System.Windows.Forms.TextBox
    Friend WithEvents textBoxMove As System.Windows.Forms.TextBox
    Friend WithEvents checkBoxMove As System.Windows.Forms.CheckBox
    Friend WithEvents labelGenreLayout As System.Windows.Forms.Label
    Friend WithEvents comboBoxGenreLayout As System.Windows.Forms.ComboBox
    Friend WithEvents labelLangLayout As System.Windows.Forms.Label
    Friend WithEvents comboBoxLangLayout As System.Windows.Forms.ComboBox
End Class
