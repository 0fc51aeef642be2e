Partial Class frmPrüfsumme
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MeasureLabel As System.Windows.Forms.Label
    Friend WithEvents MethodLabel As System.Windows.Forms.Label
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents ResultTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AppMenu As System.Windows.Forms.MainMenu
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents Md5RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Sha1RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Sha256RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Sha384RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Sha512RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents InfoMenuItem As System.Windows.Forms.MenuItem

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PathLabel = New System.Windows.Forms.Label
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.ResultLabel = New System.Windows.Forms.Label
        Me.ResultTextBox = New System.Windows.Forms.TextBox
        Me.AppMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.InfoMenuItem = New System.Windows.Forms.MenuItem
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem
        Me.Md5RadioButton = New System.Windows.Forms.RadioButton
        Me.Sha1RadioButton = New System.Windows.Forms.RadioButton
        Me.Sha256RadioButton = New System.Windows.Forms.RadioButton
        Me.Sha384RadioButton = New System.Windows.Forms.RadioButton
        Me.Sha512RadioButton = New System.Windows.Forms.RadioButton
        Me.MeasureLabel = New System.Windows.Forms.Label
        Me.MethodLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Location = New System.Drawing.Point(10, 15)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.Size = New System.Drawing.Size(32, 13)
        Me.PathLabel.TabIndex = 1
        Me.PathLabel.Text = "Datei"
        '
        'PathTextBox
        '
        Me.PathTextBox.AllowDrop = True
        Me.PathTextBox.Location = New System.Drawing.Point(78, 12)
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.Size = New System.Drawing.Size(310, 20)
        Me.PathTextBox.TabIndex = 2
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(402, 11)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(24, 20)
        Me.BrowseButton.TabIndex = 3
        Me.BrowseButton.Text = "..."
        '
        'ResultLabel
        '
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.Location = New System.Drawing.Point(10, 43)
        Me.ResultLabel.Name = "ResultLabel"
        Me.ResultLabel.Size = New System.Drawing.Size(59, 13)
        Me.ResultLabel.TabIndex = 5
        Me.ResultLabel.Text = "Prüfsumme"
        '
        'ResultTextBox
        '
        Me.ResultTextBox.Location = New System.Drawing.Point(78, 40)
        Me.ResultTextBox.Name = "ResultTextBox"
        Me.ResultTextBox.ReadOnly = True
        Me.ResultTextBox.Size = New System.Drawing.Size(350, 20)
        Me.ResultTextBox.TabIndex = 6
        '
        'AppMenu
        '
        Me.AppMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.InfoMenuItem, Me.ExitMenuItem})
        '
        'InfoMenuItem
        '
        Me.InfoMenuItem.Index = 0
        Me.InfoMenuItem.Text = "Info"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Index = 1
        Me.ExitMenuItem.Text = "Exit"
        '
        'Md5RadioButton
        '
        Me.Md5RadioButton.AutoSize = True
        Me.Md5RadioButton.Checked = True
        Me.Md5RadioButton.Location = New System.Drawing.Point(86, 81)
        Me.Md5RadioButton.Name = "Md5RadioButton"
        Me.Md5RadioButton.Size = New System.Drawing.Size(48, 17)
        Me.Md5RadioButton.TabIndex = 7
        Me.Md5RadioButton.TabStop = True
        Me.Md5RadioButton.Text = "MD5"
        Me.Md5RadioButton.UseVisualStyleBackColor = True
        '
        'Sha1RadioButton
        '
        Me.Sha1RadioButton.AutoSize = True
        Me.Sha1RadioButton.Location = New System.Drawing.Point(145, 81)
        Me.Sha1RadioButton.Name = "Sha1RadioButton"
        Me.Sha1RadioButton.Size = New System.Drawing.Size(53, 17)
        Me.Sha1RadioButton.TabIndex = 8
        Me.Sha1RadioButton.Text = "SHA1"
        Me.Sha1RadioButton.UseVisualStyleBackColor = True
        '
        'Sha256RadioButton
        '
        Me.Sha256RadioButton.AutoSize = True
        Me.Sha256RadioButton.Location = New System.Drawing.Point(209, 81)
        Me.Sha256RadioButton.Name = "Sha256RadioButton"
        Me.Sha256RadioButton.Size = New System.Drawing.Size(65, 17)
        Me.Sha256RadioButton.TabIndex = 9
        Me.Sha256RadioButton.TabStop = True
        Me.Sha256RadioButton.Text = "SHA256"
        Me.Sha256RadioButton.UseVisualStyleBackColor = True
        '
        'Sha384RadioButton
        '
        Me.Sha384RadioButton.AutoSize = True
        Me.Sha384RadioButton.Location = New System.Drawing.Point(285, 81)
        Me.Sha384RadioButton.Name = "Sha384RadioButton"
        Me.Sha384RadioButton.Size = New System.Drawing.Size(65, 17)
        Me.Sha384RadioButton.TabIndex = 10
        Me.Sha384RadioButton.TabStop = True
        Me.Sha384RadioButton.Text = "SHA384"
        Me.Sha384RadioButton.UseVisualStyleBackColor = True
        '
        'Sha512RadioButton
        '
        Me.Sha512RadioButton.AutoSize = True
        Me.Sha512RadioButton.Location = New System.Drawing.Point(361, 81)
        Me.Sha512RadioButton.Name = "Sha512RadioButton"
        Me.Sha512RadioButton.Size = New System.Drawing.Size(65, 17)
        Me.Sha512RadioButton.TabIndex = 11
        Me.Sha512RadioButton.TabStop = True
        Me.Sha512RadioButton.Text = "SHA512"
        Me.Sha512RadioButton.UseVisualStyleBackColor = True
        '
        'MeasureLabel
        '
        Me.MeasureLabel.AutoSize = True
        Me.MeasureLabel.ForeColor = System.Drawing.SystemColors.Control
        Me.MeasureLabel.Location = New System.Drawing.Point(75, 63)
        Me.MeasureLabel.Name = "MeasureLabel"
        Me.MeasureLabel.Size = New System.Drawing.Size(31, 13)
        Me.MeasureLabel.TabIndex = 12
        Me.MeasureLabel.Text = "Label2"
        '
        'MethodLabel
        '
        Me.MethodLabel.AutoSize = True
        Me.MethodLabel.Location = New System.Drawing.Point(10, 83)
        Me.MethodLabel.Name = "MethodLabel"
        Me.MethodLabel.Size = New System.Drawing.Size(53, 13)
        Me.MethodLabel.TabIndex = 13
        Me.MethodLabel.Text = "Methode"
        '
        'frmPrüfsumme
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = False
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(456, 122)
        Me.Controls.Add(Me.MethodLabel)
        Me.Controls.Add(Me.MeasureLabel)
        Me.Controls.Add(Me.Sha512RadioButton)
        Me.Controls.Add(Me.Sha384RadioButton)
        Me.Controls.Add(Me.Sha256RadioButton)
        Me.Controls.Add(Me.Sha1RadioButton)
        Me.Controls.Add(Me.Md5RadioButton)
        Me.Controls.Add(Me.ResultTextBox)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.PathTextBox)
        Me.Controls.Add(Me.PathLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Menu = Me.AppMenu
        Me.MinimizeBox = False
        Me.Name = "frmPrüfsumme"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 19)
        Me.ShowIcon = False
        Me.Text = "Prüfsumme"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
