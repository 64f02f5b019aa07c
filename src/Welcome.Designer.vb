<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Welcome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Welcome))
        Me.OK = New System.Windows.Forms.Button
        Me.RegionLabel = New System.Windows.Forms.Label
        Me.LanguageLabel = New System.Windows.Forms.Label
        Me.Cancel = New System.Windows.Forms.Button
        Me.cmbProgrammerRegion = New System.Windows.Forms.ComboBox
        Me.ApplicationTitle = New System.Windows.Forms.Label
        Me.Copyright = New System.Windows.Forms.Label
        Me.cmbApplicationLanguage = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.Color.Transparent
        Me.OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.Location = New System.Drawing.Point(406, 391)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(94, 23)
        Me.OK.TabIndex = 4
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'RegionLabel
        '
        Me.RegionLabel.BackColor = System.Drawing.SystemColors.Window
        Me.RegionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegionLabel.Location = New System.Drawing.Point(127, 298)
        Me.RegionLabel.Name = "RegionLabel"
        Me.RegionLabel.Size = New System.Drawing.Size(118, 23)
        Me.RegionLabel.TabIndex = 0
        Me.RegionLabel.Text = "Application Region"
        Me.RegionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LanguageLabel
        '
        Me.LanguageLabel.BackColor = System.Drawing.SystemColors.Window
        Me.LanguageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageLabel.Location = New System.Drawing.Point(127, 340)
        Me.LanguageLabel.Name = "LanguageLabel"
        Me.LanguageLabel.Size = New System.Drawing.Size(131, 23)
        Me.LanguageLabel.TabIndex = 2
        Me.LanguageLabel.Text = "Application Language"
        Me.LanguageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.Transparent
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(101, 391)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 23)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'cmbProgrammerRegion
        '
        Me.cmbProgrammerRegion.BackColor = System.Drawing.SystemColors.Window
        Me.cmbProgrammerRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProgrammerRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProgrammerRegion.FormattingEnabled = True
        Me.cmbProgrammerRegion.Items.AddRange(New Object() {"Asia Pacific", "Europe", "Europe (V1.3 Compatible)", "North America"})
        Me.cmbProgrammerRegion.Location = New System.Drawing.Point(316, 300)
        Me.cmbProgrammerRegion.Name = "cmbProgrammerRegion"
        Me.cmbProgrammerRegion.Size = New System.Drawing.Size(149, 21)
        Me.cmbProgrammerRegion.Sorted = True
        Me.cmbProgrammerRegion.TabIndex = 8
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
        Me.ApplicationTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.Location = New System.Drawing.Point(105, 224)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(395, 34)
        Me.ApplicationTitle.TabIndex = 9
        Me.ApplicationTitle.Text = "Application Title"
        Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Copyright
        '
        Me.Copyright.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.Location = New System.Drawing.Point(375, 258)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(161, 26)
        Me.Copyright.TabIndex = 12
        Me.Copyright.Text = "Copyright"
        '
        'cmbApplicationLanguage
        '
        Me.cmbApplicationLanguage.BackColor = System.Drawing.SystemColors.Window
        Me.cmbApplicationLanguage.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SelectedApplicationLanguage", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbApplicationLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbApplicationLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbApplicationLanguage.FormattingEnabled = True
        Me.cmbApplicationLanguage.Location = New System.Drawing.Point(316, 343)
        Me.cmbApplicationLanguage.Name = "cmbApplicationLanguage"
        Me.cmbApplicationLanguage.Size = New System.Drawing.Size(149, 21)
        Me.cmbApplicationLanguage.TabIndex = 7
        Me.cmbApplicationLanguage.Text = My.MySettings.Default.SelectedApplicationLanguage
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.Zentevik
        Me.Panel1.Location = New System.Drawing.Point(50, -3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(489, 298)
        Me.Panel1.TabIndex = 13
        '
        'Welcome
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(598, 478)
        Me.ControlBox = False
        Me.Controls.Add(Me.Copyright)
        Me.Controls.Add(Me.ApplicationTitle)
        Me.Controls.Add(Me.cmbProgrammerRegion)
        Me.Controls.Add(Me.cmbApplicationLanguage)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.LanguageLabel)
        Me.Controls.Add(Me.RegionLabel)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Welcome"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents RegionLabel As System.Windows.Forms.Label
    Friend WithEvents LanguageLabel As System.Windows.Forms.Label
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents cmbApplicationLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProgrammerRegion As System.Windows.Forms.ComboBox
    Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
