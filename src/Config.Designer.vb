<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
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
        Me.ButtonPanel = New System.Windows.Forms.TableLayoutPanel
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.HelpLink = New System.Windows.Forms.LinkLabel
        Me.GoogleUrlLabel = New System.Windows.Forms.Label
        Me.SavePathLabel = New System.Windows.Forms.Label
        Me.FetchButton = New System.Windows.Forms.Button
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.IntervalLabel = New System.Windows.Forms.Label
        Me.IntervalBox = New System.Windows.Forms.TextBox
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.ExportCheck = New System.Windows.Forms.CheckBox
        Me.SuffixCheck = New System.Windows.Forms.CheckBox
        Me.PrefixBox = New System.Windows.Forms.TextBox
        Me.PrefixLabel = New System.Windows.Forms.Label
        Me.SavePathBox = New System.Windows.Forms.TextBox
        Me.GoogleUrlBox = New System.Windows.Forms.TextBox
        Me.ButtonPanel.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPanel.ColumnCount = 2
        Me.ButtonPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonPanel.Controls.Add(Me.OkButton, 0, 0)
        Me.ButtonPanel.Controls.Add(Me.CancelButton, 1, 0)
        Me.ButtonPanel.Location = New System.Drawing.Point(301, 155)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.RowCount = 1
        Me.ButtonPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonPanel.Size = New System.Drawing.Size(146, 29)
        Me.ButtonPanel.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OkButton.Location = New System.Drawing.Point(3, 3)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(67, 23)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "OK"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(76, 3)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(67, 23)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "取消"
        '
        'HelpLink
        '
        Me.HelpLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HelpLink.AutoSize = True
        Me.HelpLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpLink.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpLink.LinkColor = System.Drawing.SystemColors.Highlight
        Me.HelpLink.Location = New System.Drawing.Point(12, 161)
        Me.HelpLink.Name = "HelpLink"
        Me.HelpLink.Size = New System.Drawing.Size(43, 15)
        Me.HelpLink.TabIndex = 6
        Me.HelpLink.TabStop = True
        Me.HelpLink.Text = "Help..."
        '
        'GoogleUrlLabel
        '
        Me.GoogleUrlLabel.AutoSize = True
        Me.GoogleUrlLabel.Location = New System.Drawing.Point(12, 9)
        Me.GoogleUrlLabel.Name = "GoogleUrlLabel"
        Me.GoogleUrlLabel.Size = New System.Drawing.Size(66, 13)
        Me.GoogleUrlLabel.TabIndex = 7
        Me.GoogleUrlLabel.Text = "Google URL:"
        '
        'SavePathLabel
        '
        Me.SavePathLabel.AutoSize = True
        Me.SavePathLabel.Location = New System.Drawing.Point(4, 27)
        Me.SavePathLabel.Name = "SavePathLabel"
        Me.SavePathLabel.Size = New System.Drawing.Size(53, 13)
        Me.SavePathLabel.TabIndex = 8
        Me.SavePathLabel.Text = "Location:"
        '
        'FetchButton
        '
        Me.FetchButton.Location = New System.Drawing.Point(390, 6)
        Me.FetchButton.Name = "FetchButton"
        Me.FetchButton.Size = New System.Drawing.Size(54, 22)
        Me.FetchButton.TabIndex = 11
        Me.FetchButton.Text = "&Test"
        Me.FetchButton.UseVisualStyleBackColor = True
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(382, 22)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(55, 22)
        Me.BrowseButton.TabIndex = 12
        Me.BrowseButton.Text = "&Browse"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'IntervalLabel
        '
        Me.IntervalLabel.AutoSize = True
        Me.IntervalLabel.Location = New System.Drawing.Point(5, 78)
        Me.IntervalLabel.Name = "IntervalLabel"
        Me.IntervalLabel.Size = New System.Drawing.Size(73, 13)
        Me.IntervalLabel.TabIndex = 14
        Me.IntervalLabel.Text = "取值間隔秒數"
        '
        'IntervalBox
        '
        Me.IntervalBox.BackColor = System.Drawing.SystemColors.Window
        Me.IntervalBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Interval", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.IntervalBox.Location = New System.Drawing.Point(77, 75)
        Me.IntervalBox.Name = "IntervalBox"
        Me.IntervalBox.Size = New System.Drawing.Size(55, 20)
        Me.IntervalBox.TabIndex = 15
        Me.IntervalBox.Text = My.MySettings.Default.Interval
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.SuffixCheck)
        Me.OptionsGroup.Controls.Add(Me.PrefixBox)
        Me.OptionsGroup.Controls.Add(Me.PrefixLabel)
        Me.OptionsGroup.Controls.Add(Me.IntervalBox)
        Me.OptionsGroup.Controls.Add(Me.SavePathLabel)
        Me.OptionsGroup.Controls.Add(Me.IntervalLabel)
        Me.OptionsGroup.Controls.Add(Me.BrowseButton)
        Me.OptionsGroup.Controls.Add(Me.SavePathBox)
        Me.OptionsGroup.Location = New System.Drawing.Point(8, 38)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(442, 107)
        Me.OptionsGroup.TabIndex = 16
        Me.OptionsGroup.TabStop = False
        '
        'ExportCheck
        '
        Me.ExportCheck.AutoSize = True
        Me.ExportCheck.Checked = My.MySettings.Default.Export
        Me.ExportCheck.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Export", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ExportCheck.Location = New System.Drawing.Point(15, 36)
        Me.ExportCheck.Name = "ExportCheck"
        Me.ExportCheck.Size = New System.Drawing.Size(144, 17)
        Me.ExportCheck.TabIndex = 17
        Me.ExportCheck.Text = "開啟匯出文字檔功能"
        Me.ExportCheck.UseVisualStyleBackColor = True
        '
        'SuffixCheck
        '
        Me.SuffixCheck.AutoSize = True
        Me.SuffixCheck.Checked = My.MySettings.Default.Suffix
        Me.SuffixCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SuffixCheck.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Suffix", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SuffixCheck.Location = New System.Drawing.Point(212, 52)
        Me.SuffixCheck.Name = "SuffixCheck"
        Me.SuffixCheck.Size = New System.Drawing.Size(168, 17)
        Me.SuffixCheck.TabIndex = 18
        Me.SuffixCheck.Text = "檔案後面加上 (年-月-日)"
        Me.SuffixCheck.UseVisualStyleBackColor = True
        '
        'PrefixBox
        '
        Me.PrefixBox.BackColor = System.Drawing.SystemColors.Window
        Me.PrefixBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "FileName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.PrefixBox.Location = New System.Drawing.Point(78, 49)
        Me.PrefixBox.Name = "PrefixBox"
        Me.PrefixBox.Size = New System.Drawing.Size(128, 20)
        Me.PrefixBox.TabIndex = 17
        Me.PrefixBox.Text = My.MySettings.Default.FileName
        '
        'PrefixLabel
        '
        Me.PrefixLabel.AutoSize = True
        Me.PrefixLabel.Location = New System.Drawing.Point(6, 52)
        Me.PrefixLabel.Name = "PrefixLabel"
        Me.PrefixLabel.Size = New System.Drawing.Size(54, 13)
        Me.PrefixLabel.TabIndex = 16
        Me.PrefixLabel.Text = "文件名前"
        '
        'SavePathBox
        '
        Me.SavePathBox.BackColor = System.Drawing.SystemColors.Window
        Me.SavePathBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SavePath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SavePathBox.Location = New System.Drawing.Point(77, 24)
        Me.SavePathBox.Name = "SavePathBox"
        Me.SavePathBox.Size = New System.Drawing.Size(303, 20)
        Me.SavePathBox.TabIndex = 13
        Me.SavePathBox.Text = My.MySettings.Default.SavePath
        '
        'GoogleUrlBox
        '
        Me.GoogleUrlBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "GoogleHTURL", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.GoogleUrlBox.Location = New System.Drawing.Point(84, 6)
        Me.GoogleUrlBox.Name = "GoogleUrlBox"
        Me.GoogleUrlBox.Size = New System.Drawing.Size(304, 20)
        Me.GoogleUrlBox.TabIndex = 9
        Me.GoogleUrlBox.Text = My.MySettings.Default.GoogleHTURL
        '
        'Config
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(459, 191)
        Me.Controls.Add(Me.ExportCheck)
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.FetchButton)
        Me.Controls.Add(Me.GoogleUrlBox)
        Me.Controls.Add(Me.GoogleUrlLabel)
        Me.Controls.Add(Me.HelpLink)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Config"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure"
        Me.ButtonPanel.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents HelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents GoogleUrlLabel As System.Windows.Forms.Label
    Friend WithEvents SavePathLabel As System.Windows.Forms.Label
    Friend WithEvents GoogleUrlBox As System.Windows.Forms.TextBox
    Friend WithEvents FetchButton As System.Windows.Forms.Button
    Friend WithEvents SavePathBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents IntervalLabel As System.Windows.Forms.Label
    Friend WithEvents IntervalBox As System.Windows.Forms.TextBox
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrefixBox As System.Windows.Forms.TextBox
    Friend WithEvents PrefixLabel As System.Windows.Forms.Label
    Friend WithEvents SuffixCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ExportCheck As System.Windows.Forms.CheckBox
End Class
