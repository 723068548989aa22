<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Main
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        PictureBoxUser = New PictureBox()
        labelScannedUserFullName = New Label()
        labelRfidScanStatus = New Label()
        Button1 = New Button()
        Button2 = New Button()
        textBoxLog = New TextBox()
        CType(PictureBoxUser, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' PictureBoxUser
        ' 
        PictureBoxUser.Anchor = AnchorStyles.Top
        PictureBoxUser.Location = New Point(300, 40)
        PictureBoxUser.Name = "PictureBoxUser"
        PictureBoxUser.Size = New Size(200, 200)
        PictureBoxUser.SizeMode = PictureBoxSizeMode.Zoom
        PictureBoxUser.TabStop = False
        ' 
        ' labelScannedUserFullName
        ' 
        labelScannedUserFullName.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        labelScannedUserFullName.BackColor = Color.Transparent
        labelScannedUserFullName.Font = New Font("Calibri", 24F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        labelScannedUserFullName.ForeColor = Color.White
        labelScannedUserFullName.Location = New Point(12, 250)
        labelScannedUserFullName.Name = "labelScannedUserFullName"
        labelScannedUserFullName.Size = New Size(776, 90)
        labelScannedUserFullName.TextAlign = ContentAlignment.TopCenter
        ' 
        ' labelRfidScanStatus
        ' 
        labelRfidScanStatus.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        labelRfidScanStatus.BackColor = Color.Transparent
        labelRfidScanStatus.Font = New Font("Calibri", 20F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        labelRfidScanStatus.ForeColor = Color.White
        labelRfidScanStatus.Location = New Point(12, 350)
        labelRfidScanStatus.Name = "labelRfidScanStatus"
        labelRfidScanStatus.Size = New Size(776, 40)
        labelRfidScanStatus.Text = "Scan your RFID card"
        labelRfidScanStatus.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Button1
        ' 
        Button1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Button1.BackColor = Color.FromArgb(CByte(84), CByte(81), CByte(240))
        Button1.FlatStyle = FlatStyle.Flat
        Button1.ForeColor = Color.White
        Button1.Location = New Point(12, 405)
        Button1.Name = "Button1"
        Button1.Size = New Size(95, 33)
        Button1.TabStop = False
        Button1.Text = "Debug"
        Button1.UseVisualStyleBackColor = False
        ' 
        ' Button2
        ' 
        Button2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Button2.BackColor = Color.FromArgb(CByte(84), CByte(81), CByte(240))
        Button2.FlatStyle = FlatStyle.Flat
        Button2.ForeColor = Color.White
        Button2.Location = New Point(693, 405)
        Button2.Name = "Button2"
        Button2.Size = New Size(95, 33)
        Button2.TabStop = False
        Button2.Text = "Settings"
        Button2.UseVisualStyleBackColor = False
        ' 
        ' textBoxLog
        ' 
        textBoxLog.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        textBoxLog.Location = New Point(12, 12)
        textBoxLog.Multiline = True
        textBoxLog.Name = "textBoxLog"
        textBoxLog.ReadOnly = True
        textBoxLog.ScrollBars = ScrollBars.Vertical
        textBoxLog.Size = New Size(776, 385)
        textBoxLog.TabStop = False
        textBoxLog.Visible = False
        ' 
        ' Main
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(75), CByte(72), CByte(214))
        ClientSize = New Size(800, 450)
        Controls.Add(textBoxLog)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(labelRfidScanStatus)
        Controls.Add(labelScannedUserFullName)
        Controls.Add(PictureBoxUser)
        KeyPreview = True
        Name = "Main"
        StartPosition = FormStartPosition.CenterScreen
        Text = "JalraZo RFID"
        CType(PictureBoxUser, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents PictureBoxUser As PictureBox
    Friend WithEvents labelScannedUserFullName As Label
    Friend WithEvents labelRfidScanStatus As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents textBoxLog As TextBox
End Class
