<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
        Me.txtCpuScore = New System.Windows.Forms.TextBox()
        Me.txtGamingScore = New System.Windows.Forms.TextBox()
        Me.txtGraphicsScore = New System.Windows.Forms.TextBox()
        Me.txtMemoryScore = New System.Windows.Forms.TextBox()
        Me.txtDiskScore = New System.Windows.Forms.TextBox()
        Me.lblSystemScore = New System.Windows.Forms.Label()
        Me.txtStatusBox = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'txtCpuScore
        '
        Me.txtCpuScore.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpuScore.Location = New System.Drawing.Point(376, 33)
        Me.txtCpuScore.MaxLength = 3
        Me.txtCpuScore.Name = "txtCpuScore"
        Me.txtCpuScore.Size = New System.Drawing.Size(26, 23)
        Me.txtCpuScore.TabIndex = 0
        Me.txtCpuScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGamingScore
        '
        Me.txtGamingScore.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGamingScore.Location = New System.Drawing.Point(376, 111)
        Me.txtGamingScore.MaxLength = 3
        Me.txtGamingScore.Name = "txtGamingScore"
        Me.txtGamingScore.Size = New System.Drawing.Size(26, 23)
        Me.txtGamingScore.TabIndex = 1
        Me.txtGamingScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGraphicsScore
        '
        Me.txtGraphicsScore.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGraphicsScore.Location = New System.Drawing.Point(376, 85)
        Me.txtGraphicsScore.MaxLength = 3
        Me.txtGraphicsScore.Name = "txtGraphicsScore"
        Me.txtGraphicsScore.Size = New System.Drawing.Size(26, 23)
        Me.txtGraphicsScore.TabIndex = 2
        Me.txtGraphicsScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMemoryScore
        '
        Me.txtMemoryScore.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemoryScore.Location = New System.Drawing.Point(376, 59)
        Me.txtMemoryScore.MaxLength = 3
        Me.txtMemoryScore.Name = "txtMemoryScore"
        Me.txtMemoryScore.Size = New System.Drawing.Size(26, 23)
        Me.txtMemoryScore.TabIndex = 3
        Me.txtMemoryScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDiskScore
        '
        Me.txtDiskScore.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiskScore.Location = New System.Drawing.Point(376, 137)
        Me.txtDiskScore.MaxLength = 3
        Me.txtDiskScore.Name = "txtDiskScore"
        Me.txtDiskScore.Size = New System.Drawing.Size(26, 23)
        Me.txtDiskScore.TabIndex = 4
        Me.txtDiskScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSystemScore
        '
        Me.lblSystemScore.BackColor = System.Drawing.Color.Transparent
        Me.lblSystemScore.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSystemScore.ForeColor = System.Drawing.Color.White
        Me.lblSystemScore.Location = New System.Drawing.Point(431, 35)
        Me.lblSystemScore.Name = "lblSystemScore"
        Me.lblSystemScore.Size = New System.Drawing.Size(78, 79)
        Me.lblSystemScore.TabIndex = 5
        Me.lblSystemScore.Text = "-.-"
        Me.lblSystemScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtStatusBox
        '
        Me.txtStatusBox.Location = New System.Drawing.Point(8, 168)
        Me.txtStatusBox.Multiline = True
        Me.txtStatusBox.Name = "txtStatusBox"
        Me.txtStatusBox.ReadOnly = True
        Me.txtStatusBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatusBox.Size = New System.Drawing.Size(520, 72)
        Me.txtStatusBox.TabIndex = 6
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(288, 248)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(107, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Werte speichern"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnReload
        '
        Me.btnReload.Location = New System.Drawing.Point(144, 248)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(139, 23)
        Me.btnReload.TabIndex = 8
        Me.btnReload.Text = "Werte erneut auslesen"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(448, 248)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "Beenden"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.SystemColors.Highlight
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.SystemColors.Highlight
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 248)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(109, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Homepage besuchen"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.SystemColors.Highlight
        '
        'btnInfo
        '
        Me.btnInfo.Location = New System.Drawing.Point(400, 248)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(43, 23)
        Me.btnInfo.TabIndex = 12
        Me.btnInfo.Text = "Info"
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'Timer
        '
        Me.Timer.Enabled = True
        '
        'formMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.BackgroundDE
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(535, 277)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnReload)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtStatusBox)
        Me.Controls.Add(Me.lblSystemScore)
        Me.Controls.Add(Me.txtDiskScore)
        Me.Controls.Add(Me.txtMemoryScore)
        Me.Controls.Add(Me.txtGraphicsScore)
        Me.Controls.Add(Me.txtGamingScore)
        Me.Controls.Add(Me.txtCpuScore)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "formMain"
        Me.Text = "Leistungsindex-Manipulator 1.30"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCpuScore As System.Windows.Forms.TextBox
    Friend WithEvents txtGamingScore As System.Windows.Forms.TextBox
    Friend WithEvents txtGraphicsScore As System.Windows.Forms.TextBox
    Friend WithEvents txtMemoryScore As System.Windows.Forms.TextBox
    Friend WithEvents txtDiskScore As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemScore As System.Windows.Forms.Label
    Friend WithEvents txtStatusBox As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents Timer As System.Windows.Forms.Timer

End Class
