<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Config
    Inherits System.Windows.Forms.Form

    'The form overrides Dispose to clean up the component list.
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

    'Required by the Windows Forms Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Language = New System.Windows.Forms.Label()
        Me.CB_Language = New System.Windows.Forms.ComboBox()
        Me.CK_Proxy = New System.Windows.Forms.CheckBox()
        Me.Label_ProxyAddress = New System.Windows.Forms.Label()
        Me.TB_ProxyAddress = New System.Windows.Forms.TextBox()
        Me.Label_ProxyUser = New System.Windows.Forms.Label()
        Me.TB_ProxyUser = New System.Windows.Forms.TextBox()
        Me.Label_ProxyPassword = New System.Windows.Forms.Label()
        Me.TB_ProxyPassword = New System.Windows.Forms.TextBox()
        Me.CK_AutoEnableProxy = New System.Windows.Forms.CheckBox()
        Me.CK_BackupDB = New System.Windows.Forms.CheckBox()
        Me.CK_RandomFanart = New System.Windows.Forms.CheckBox()
        Me.CK_CheckUpdate = New System.Windows.Forms.CheckBox()
        Me.CK_ForceNetbookRes = New System.Windows.Forms.CheckBox()
        Me.CK_ShowAssemblyVersion = New System.Windows.Forms.CheckBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Language
        '
        Me.Label_Language.AutoSize = True
        Me.Label_Language.Location = New System.Drawing.Point(12, 15)
        Me.Label_Language.Name = "Label_Language"
        Me.Label_Language.Size = New System.Drawing.Size(150, 13)
        Me.Label_Language.TabIndex = 0
        Me.Label_Language.Text = "Movie data language:"
        '
        'CB_Language
        '
        Me.CB_Language.Items.AddRange(New Object() {"en", "de", "es", "fr", "it", "nl", "pt"})
        Me.CB_Language.Location = New System.Drawing.Point(170, 12)
        Me.CB_Language.Name = "CB_Language"
        Me.CB_Language.Size = New System.Drawing.Size(80, 21)
        Me.CB_Language.TabIndex = 1
        '
        'CK_Proxy
        '
        Me.CK_Proxy.AutoSize = True
        Me.CK_Proxy.Location = New System.Drawing.Point(12, 45)
        Me.CK_Proxy.Name = "CK_Proxy"
        Me.CK_Proxy.Size = New System.Drawing.Size(300, 17)
        Me.CK_Proxy.TabIndex = 2
        Me.CK_Proxy.Text = "Use a proxy"
        '
        'Label_ProxyAddress
        '
        Me.Label_ProxyAddress.AutoSize = True
        Me.Label_ProxyAddress.Location = New System.Drawing.Point(30, 70)
        Me.Label_ProxyAddress.Name = "Label_ProxyAddress"
        Me.Label_ProxyAddress.Size = New System.Drawing.Size(130, 13)
        Me.Label_ProxyAddress.TabIndex = 3
        Me.Label_ProxyAddress.Text = "Proxy address:port"
        '
        'TB_ProxyAddress
        '
        Me.TB_ProxyAddress.Location = New System.Drawing.Point(170, 67)
        Me.TB_ProxyAddress.Name = "TB_ProxyAddress"
        Me.TB_ProxyAddress.Size = New System.Drawing.Size(200, 20)
        Me.TB_ProxyAddress.TabIndex = 4
        '
        'Label_ProxyUser
        '
        Me.Label_ProxyUser.AutoSize = True
        Me.Label_ProxyUser.Location = New System.Drawing.Point(30, 96)
        Me.Label_ProxyUser.Name = "Label_ProxyUser"
        Me.Label_ProxyUser.Size = New System.Drawing.Size(130, 13)
        Me.Label_ProxyUser.TabIndex = 5
        Me.Label_ProxyUser.Text = "Proxy user"
        '
        'TB_ProxyUser
        '
        Me.TB_ProxyUser.Location = New System.Drawing.Point(170, 93)
        Me.TB_ProxyUser.Name = "TB_ProxyUser"
        Me.TB_ProxyUser.Size = New System.Drawing.Size(200, 20)
        Me.TB_ProxyUser.TabIndex = 6
        '
        'Label_ProxyPassword
        '
        Me.Label_ProxyPassword.AutoSize = True
        Me.Label_ProxyPassword.Location = New System.Drawing.Point(30, 122)
        Me.Label_ProxyPassword.Name = "Label_ProxyPassword"
        Me.Label_ProxyPassword.Size = New System.Drawing.Size(130, 13)
        Me.Label_ProxyPassword.TabIndex = 7
        Me.Label_ProxyPassword.Text = "Proxy password"
        '
        'TB_ProxyPassword
        '
        Me.TB_ProxyPassword.Location = New System.Drawing.Point(170, 119)
        Me.TB_ProxyPassword.Name = "TB_ProxyPassword"
        Me.TB_ProxyPassword.Size = New System.Drawing.Size(200, 20)
        Me.TB_ProxyPassword.TabIndex = 8
        Me.TB_ProxyPassword.UseSystemPasswordChar = True
        '
        'CK_AutoEnableProxy
        '
        Me.CK_AutoEnableProxy.AutoSize = True
        Me.CK_AutoEnableProxy.Location = New System.Drawing.Point(12, 148)
        Me.CK_AutoEnableProxy.Name = "CK_AutoEnableProxy"
        Me.CK_AutoEnableProxy.Size = New System.Drawing.Size(360, 17)
        Me.CK_AutoEnableProxy.TabIndex = 9
        Me.CK_AutoEnableProxy.Text = "Switch the proxy on at start when the movie database can't be reached"
        '
        'CK_BackupDB
        '
        Me.CK_BackupDB.AutoSize = True
        Me.CK_BackupDB.Location = New System.Drawing.Point(12, 178)
        Me.CK_BackupDB.Name = "CK_BackupDB"
        Me.CK_BackupDB.Size = New System.Drawing.Size(360, 17)
        Me.CK_BackupDB.TabIndex = 10
        Me.CK_BackupDB.Text = "Back up the database at start"
        '
        'CK_RandomFanart
        '
        Me.CK_RandomFanart.AutoSize = True
        Me.CK_RandomFanart.Location = New System.Drawing.Point(12, 201)
        Me.CK_RandomFanart.Name = "CK_RandomFanart"
        Me.CK_RandomFanart.Size = New System.Drawing.Size(360, 17)
        Me.CK_RandomFanart.TabIndex = 11
        Me.CK_RandomFanart.Text = "Show random backdrops"
        '
        'CK_CheckUpdate
        '
        Me.CK_CheckUpdate.AutoSize = True
        Me.CK_CheckUpdate.Location = New System.Drawing.Point(12, 224)
        Me.CK_CheckUpdate.Name = "CK_CheckUpdate"
        Me.CK_CheckUpdate.Size = New System.Drawing.Size(360, 17)
        Me.CK_CheckUpdate.TabIndex = 12
        Me.CK_CheckUpdate.Text = "Check for a new version at start"
        '
        'CK_ForceNetbookRes
        '
        Me.CK_ForceNetbookRes.AutoSize = True
        Me.CK_ForceNetbookRes.Location = New System.Drawing.Point(12, 247)
        Me.CK_ForceNetbookRes.Name = "CK_ForceNetbookRes"
        Me.CK_ForceNetbookRes.Size = New System.Drawing.Size(360, 17)
        Me.CK_ForceNetbookRes.TabIndex = 13
        Me.CK_ForceNetbookRes.Text = "Compact window, 930x580 (from the next start)"
        '
        'CK_ShowAssemblyVersion
        '
        Me.CK_ShowAssemblyVersion.AutoSize = True
        Me.CK_ShowAssemblyVersion.Location = New System.Drawing.Point(12, 270)
        Me.CK_ShowAssemblyVersion.Name = "CK_ShowAssemblyVersion"
        Me.CK_ShowAssemblyVersion.Size = New System.Drawing.Size(360, 17)
        Me.CK_ShowAssemblyVersion.TabIndex = 14
        Me.CK_ShowAssemblyVersion.Text = "Show the version in the window title"
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(214, 300)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save.TabIndex = 15
        Me.Button_Save.Text = "Save"
        Me.Button_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(295, 300)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(75, 23)
        Me.Button_Close.TabIndex = 16
        Me.Button_Close.Text = "Close"
        Me.Button_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Form_Config
        '
        Me.AcceptButton = Me.Button_Save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(382, 335)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.CK_ShowAssemblyVersion)
        Me.Controls.Add(Me.CK_ForceNetbookRes)
        Me.Controls.Add(Me.CK_CheckUpdate)
        Me.Controls.Add(Me.CK_RandomFanart)
        Me.Controls.Add(Me.CK_BackupDB)
        Me.Controls.Add(Me.CK_AutoEnableProxy)
        Me.Controls.Add(Me.TB_ProxyPassword)
        Me.Controls.Add(Me.Label_ProxyPassword)
        Me.Controls.Add(Me.TB_ProxyUser)
        Me.Controls.Add(Me.Label_ProxyUser)
        Me.Controls.Add(Me.TB_ProxyAddress)
        Me.Controls.Add(Me.Label_ProxyAddress)
        Me.Controls.Add(Me.CK_Proxy)
        Me.Controls.Add(Me.CB_Language)
        Me.Controls.Add(Me.Label_Language)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Language As System.Windows.Forms.Label
    Friend WithEvents CB_Language As System.Windows.Forms.ComboBox
    Friend WithEvents CK_Proxy As System.Windows.Forms.CheckBox
    Friend WithEvents Label_ProxyAddress As System.Windows.Forms.Label
    Friend WithEvents TB_ProxyAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label_ProxyUser As System.Windows.Forms.Label
    Friend WithEvents TB_ProxyUser As System.Windows.Forms.TextBox
    Friend WithEvents Label_ProxyPassword As System.Windows.Forms.Label
    Friend WithEvents TB_ProxyPassword As System.Windows.Forms.TextBox
    Friend WithEvents CK_AutoEnableProxy As System.Windows.Forms.CheckBox
    Friend WithEvents CK_BackupDB As System.Windows.Forms.CheckBox
    Friend WithEvents CK_RandomFanart As System.Windows.Forms.CheckBox
    Friend WithEvents CK_CheckUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents CK_ForceNetbookRes As System.Windows.Forms.CheckBox
    Friend WithEvents CK_ShowAssemblyVersion As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
End Class
