<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(formSettings))
        ToolTip1 = New ToolTip(components)
        Button3 = New Button()
        textBoxDeviceTokenNo = New TextBox()
        textPassword = New TextBox()
        textPassword2 = New TextBox()
        textApiUrl = New TextBox()
        Label2 = New Label()
        Button2 = New Button()
        Button1 = New Button()
        Label3 = New Label()
        checkboxFullScreen = New CheckBox()
        ComboBoxLanguage = New ComboBox()
        Label6 = New Label()
        Label7 = New Label()
        Label8 = New Label()
        checkboxOverTaskbar = New CheckBox()
        SuspendLayout()
        ' 
        ' Button3
        ' 
        Button3.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Button3.BackColor = Color.FromArgb(CByte(84), CByte(81), CByte(240))
        Button3.FlatAppearance.BorderSize = 0
        Button3.FlatStyle = FlatStyle.Flat
        Button3.Font = New Font("Calibri", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Button3.ForeColor = Color.White
        Button3.Location = New Point(484, 34)
        Button3.Name = "Button3"
        Button3.Size = New Size(60, 33)
        Button3.TabIndex = 13
        Button3.Text = "Reset"
        ToolTip1.SetToolTip(Button3, "Reset the api url to the default online one")
        Button3.UseVisualStyleBackColor = False
        ' 
        ' textBoxDeviceTokenNo
        ' 
        textBoxDeviceTokenNo.BackColor = SystemColors.Window
        textBoxDeviceTokenNo.BorderStyle = BorderStyle.FixedSingle
        textBoxDeviceTokenNo.Font = New Font("Calibri", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        textBoxDeviceTokenNo.Location = New Point(17, 113)
        textBoxDeviceTokenNo.Name = "textBoxDeviceTokenNo"
        textBoxDeviceTokenNo.Size = New Size(169, 23)
        textBoxDeviceTokenNo.TabIndex = 14
        ToolTip1.SetToolTip(textBoxDeviceTokenNo, "Use this Device Token number to register this device with JalraZo.ro")
        ' 
        ' textPassword
        ' 
        textPassword.BackColor = SystemColors.Window
        textPassword.BorderStyle = BorderStyle.FixedSingle
        textPassword.Font = New Font("Calibri", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        textPassword.Location = New Point(310, 113)
        textPassword.Name = "textPassword"
        textPassword.PasswordChar = "*"c
        textPassword.Size = New Size(228, 23)
        textPassword.TabIndex = 28
        ToolTip1.SetToolTip(textPassword, "Use this Device Token number to register this device with JalraZo.ro")
        ' 
        ' textPassword2
        ' 
        textPassword2.BackColor = SystemColors.Window
        textPassword2.BorderStyle = BorderStyle.FixedSingle
        textPassword2.Font = New Font("Calibri", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        textPassword2.Location = New Point(310, 172)
        textPassword2.Name = "textPassword2"
        textPassword2.PasswordChar = "*"c
        textPassword2.Size = New Size(228, 23)
        textPassword2.TabIndex = 30
        ToolTip1.SetToolTip(textPassword2, "Use this Device Token number to register this device with JalraZo.ro")
        ' 
        ' textApiUrl
        ' 
        textApiUrl.BackColor = SystemColors.Window
        textApiUrl.BorderStyle = BorderStyle.FixedSingle
        textApiUrl.Font = New Font("Calibri", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        textApiUrl.Location = New Point(17, 38)
        textApiUrl.Name = "textApiUrl"
        textApiUrl.Size = New Size(461, 23)
        textApiUrl.TabIndex = 3
        textApiUrl.Text = "http://test"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = Color.Transparent
        Label2.Font = New Font("Calibri", 15.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = Color.White
        Label2.Location = New Point(12, 9)
        Label2.Name = "Label2"
        Label2.Size = New Size(76, 26)
        Label2.TabIndex = 4
        Label2.Text = "API Url:"
        ' 
        ' Button2
        ' 
        Button2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Button2.BackColor = Color.FromArgb(CByte(84), CByte(81), CByte(240))
        Button2.FlatAppearance.BorderSize = 0
        Button2.FlatStyle = FlatStyle.Flat
        Button2.Font = New Font("Calibri", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Button2.ForeColor = Color.White
        Button2.Location = New Point(449, 311)
        Button2.Name = "Button2"
        Button2.Size = New Size(95, 40)
        Button2.TabIndex = 11
        Button2.Text = "Apply"
        Button2.UseVisualStyleBackColor = False
        ' 
        ' Button1
        ' 
        Button1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Button1.BackColor = Color.FromArgb(CByte(84), CByte(81), CByte(240))
        Button1.FlatAppearance.BorderSize = 0
        Button1.FlatStyle = FlatStyle.Flat
        Button1.Font = New Font("Calibri", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Button1.ForeColor = Color.White
        Button1.Location = New Point(335, 311)
        Button1.Name = "Button1"
        Button1.Size = New Size(95, 40)
        Button1.TabIndex = 12
        Button1.Text = "Cancel"
        Button1.UseVisualStyleBackColor = False
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.BackColor = Color.Transparent
        Label3.Font = New Font("Calibri", 15.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label3.ForeColor = Color.White
        Label3.Location = New Point(12, 84)
        Label3.Name = "Label3"
        Label3.Size = New Size(189, 26)
        Label3.TabIndex = 15
        Label3.Text = "Serie dispozitiv RFID:"
        ' 
        ' checkboxFullScreen
        ' 
        checkboxFullScreen.AutoSize = True
        checkboxFullScreen.BackColor = Color.Transparent
        checkboxFullScreen.Font = New Font("Calibri", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        checkboxFullScreen.ForeColor = Color.White
        checkboxFullScreen.Location = New Point(17, 227)
        checkboxFullScreen.Name = "checkboxFullScreen"
        checkboxFullScreen.Size = New Size(212, 22)
        checkboxFullScreen.TabIndex = 16
        checkboxFullScreen.Text = "Porneste in modul Full Screen"
        checkboxFullScreen.UseVisualStyleBackColor = False
        ' 
        ' ComboBoxLanguage
        ' 
        ComboBoxLanguage.Font = New Font("Calibri", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ComboBoxLanguage.FormattingEnabled = True
        ComboBoxLanguage.Items.AddRange(New Object() {"Romanian", "English"})
        ComboBoxLanguage.Location = New Point(17, 171)
        ComboBoxLanguage.Name = "ComboBoxLanguage"
        ComboBoxLanguage.Size = New Size(169, 23)
        ComboBoxLanguage.TabIndex = 26
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.BackColor = Color.Transparent
        Label6.Font = New Font("Calibri", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label6.ForeColor = Color.White
        Label6.Location = New Point(14, 150)
        Label6.Name = "Label6"
        Label6.Size = New Size(104, 18)
        Label6.TabIndex = 27
        Label6.Text = "Limba aplicatie:"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.BackColor = Color.Transparent
        Label7.Font = New Font("Calibri", 15.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label7.ForeColor = Color.White
        Label7.Location = New Point(305, 84)
        Label7.Name = "Label7"
        Label7.Size = New Size(202, 26)
        Label7.TabIndex = 29
        Label7.Text = "Schimba parola setari:"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.BackColor = Color.Transparent
        Label8.Font = New Font("Calibri", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label8.ForeColor = Color.White
        Label8.Location = New Point(307, 150)
        Label8.Name = "Label8"
        Label8.Size = New Size(113, 18)
        Label8.TabIndex = 31
        Label8.Text = "Verificare parola:"
        ' 
        ' checkboxOverTaskbar
        ' 
        checkboxOverTaskbar.AutoSize = True
        checkboxOverTaskbar.BackColor = Color.Transparent
        checkboxOverTaskbar.Font = New Font("Calibri", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        checkboxOverTaskbar.ForeColor = Color.White
        checkboxOverTaskbar.Location = New Point(17, 255)
        checkboxOverTaskbar.Name = "checkboxOverTaskbar"
        checkboxOverTaskbar.Size = New Size(169, 22)
        checkboxOverTaskbar.TabIndex = 33
        checkboxOverTaskbar.Text = "Porneste peste taskbar"
        checkboxOverTaskbar.UseVisualStyleBackColor = False
        ' 
        ' formSettings
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(75), CByte(72), CByte(214))
        BackgroundImage = My.Resources.Resources.bg3
        ClientSize = New Size(558, 363)
        Controls.Add(checkboxOverTaskbar)
        Controls.Add(Label8)
        Controls.Add(textPassword2)
        Controls.Add(Label7)
        Controls.Add(textPassword)
        Controls.Add(Label6)
        Controls.Add(ComboBoxLanguage)
        Controls.Add(checkboxFullScreen)
        Controls.Add(Label3)
        Controls.Add(textBoxDeviceTokenNo)
        Controls.Add(Button3)
        Controls.Add(Button1)
        Controls.Add(Button2)
        Controls.Add(Label2)
        Controls.Add(textApiUrl)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        MinimizeBox = False
        Name = "formSettings"
        StartPosition = FormStartPosition.CenterScreen
        Text = "JalraZo RFID settings"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents textApiUrl As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents textBoxDeviceTokenNo As TextBox
    Friend WithEvents checkboxFullScreen As CheckBox
    Friend WithEvents ComboBoxLanguage As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents textPassword As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents textPassword2 As TextBox
    Friend WithEvents checkboxOverTaskbar As CheckBox
End Class
