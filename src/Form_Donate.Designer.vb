<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Donate
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Donate))
        Me.Label_Donate = New System.Windows.Forms.Label()
        Me.WebBrowser_Donate = New System.Windows.Forms.WebBrowser()
        Me.Timer_TM = New System.Windows.Forms.Timer(Me.components)
        Me.Button_Donate = New System.Windows.Forms.Button()
        Me.TextBox_EMail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Label_Line_2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_PayPalID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Donate2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_Donate
        '
        Me.Label_Donate.BackColor = System.Drawing.Color.Transparent
        Me.Label_Donate.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Donate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Donate.ForeColor = System.Drawing.Color.Black
        Me.Label_Donate.Location = New System.Drawing.Point(8, 5)
        Me.Label_Donate.Name = "Label_Donate"
        Me.Label_Donate.Size = New System.Drawing.Size(316, 116)
        Me.Label_Donate.TabIndex = 92
        Me.Label_Donate.Text = resources.GetString("Label_Donate.Text")
        '
        'WebBrowser_Donate
        '
        Me.WebBrowser_Donate.Location = New System.Drawing.Point(336, 6)
        Me.WebBrowser_Donate.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Donate.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Donate.Name = "WebBrowser_Donate"
        Me.WebBrowser_Donate.ScrollBarsEnabled = False
        Me.WebBrowser_Donate.Size = New System.Drawing.Size(170, 93)
        Me.WebBrowser_Donate.TabIndex = 94
        '
        'Timer_TM
        '
        Me.Timer_TM.Interval = 1000
        '
        'Button_Donate
        '
        Me.Button_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Donate.Location = New System.Drawing.Point(397, 164)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(110, 45)
        Me.Button_Donate.TabIndex = 2
        Me.Button_Donate.Text = "Register"
        Me.Button_Donate.UseVisualStyleBackColor = True
        '
        'TextBox_EMail
        '
        Me.TextBox_EMail.Location = New System.Drawing.Point(161, 165)
        Me.TextBox_EMail.Name = "TextBox_EMail"
        Me.TextBox_EMail.Size = New System.Drawing.Size(230, 20)
        Me.TextBox_EMail.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(7, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 16)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "EMail used on PayPal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button_Close
        '
        Me.Button_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Close.Location = New System.Drawing.Point(366, 111)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(111, 23)
        Me.Button_Close.TabIndex = 98
        Me.Button_Close.Text = "Skip donation"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Label_Line_2
        '
        Me.Label_Line_2.BackColor = System.Drawing.Color.Transparent
        Me.Label_Line_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line_2.Location = New System.Drawing.Point(0, 156)
        Me.Label_Line_2.Name = "Label_Line_2"
        Me.Label_Line_2.Size = New System.Drawing.Size(565, 10)
        Me.Label_Line_2.TabIndex = 99
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(7, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 16)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "PayPal transaction ID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_PayPalID
        '
        Me.TextBox_PayPalID.Location = New System.Drawing.Point(161, 189)
        Me.TextBox_PayPalID.Name = "TextBox_PayPalID"
        Me.TextBox_PayPalID.Size = New System.Drawing.Size(230, 20)
        Me.TextBox_PayPalID.TabIndex = 100
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(0, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(528, 20)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "The registration code is valid for all our software! With only one donation you ca" & _
            "n register all our software!"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Donate2
        '
        Me.Label_Donate2.BackColor = System.Drawing.Color.Orange
        Me.Label_Donate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Donate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Donate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Donate2.ForeColor = System.Drawing.Color.Black
        Me.Label_Donate2.Location = New System.Drawing.Point(2, 120)
        Me.Label_Donate2.Name = "Label_Donate2"
        Me.Label_Donate2.Size = New System.Drawing.Size(334, 34)
        Me.Label_Donate2.TabIndex = 103
        Me.Label_Donate2.Text = "After registering, this window and the logo DONATE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will never displayed anymore :)"
        Me.Label_Donate2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Donate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(527, 241)
        Me.Controls.Add(Me.Label_Donate2)
        Me.Controls.Add(Me.Label_Line_2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_PayPalID)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_EMail)
        Me.Controls.Add(Me.Button_Donate)
        Me.Controls.Add(Me.WebBrowser_Donate)
        Me.Controls.Add(Me.Label_Donate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(535, 275)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(535, 275)
        Me.Name = "Form_Donate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Donate"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Donate As System.Windows.Forms.Label
    Friend WithEvents WebBrowser_Donate As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer_TM As System.Windows.Forms.Timer
    Friend WithEvents Button_Donate As System.Windows.Forms.Button
    Friend WithEvents TextBox_EMail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Label_Line_2 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_PayPalID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Donate2 As System.Windows.Forms.Label
End Class
