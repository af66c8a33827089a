<Global.System.Runtime.InteropServices.ProgId("VirtualOfficeOutlookPropertyPage.OutlookPage")> _
<Global.System.Runtime.InteropServices.Guid("4A45683C-112C-4387-9D22-8E48CA8BCDF6")> _
Partial Public Class VirtualOfficeOutlookPropertyPage
    Inherits Global.AddinExpress.MSO.ADXOlPropertyPage

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents PassLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PassTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TabDesc1Label As System.Windows.Forms.Label
    Friend WithEvents TabDesc2Label As System.Windows.Forms.Label
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents ClickToCallLabel As System.Windows.Forms.Label
    Friend WithEvents ClickToCallLineSeparator As System.Windows.Forms.Label
    Friend WithEvents ContactsSeparator As System.Windows.Forms.Label
    Friend WithEvents ContactsLabel As System.Windows.Forms.Label
    Friend WithEvents ContactsSyncCheckBox As System.Windows.Forms.CheckBox

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Control Designer
    ' It can be modified using the Control Designer.  
    ' Do not modify it using the source code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(VirtualOfficeOutlookPropertyPage))
        Me.PhoneLabel = New System.Windows.Forms.Label
        Me.PassLabel = New System.Windows.Forms.Label
        Me.PhoneTextBox = New System.Windows.Forms.TextBox
        Me.PassTextBox = New System.Windows.Forms.TextBox
        Me.TabDesc1Label = New System.Windows.Forms.Label
        Me.TabDesc2Label = New System.Windows.Forms.Label
        Me.LogoBox = New System.Windows.Forms.PictureBox
        Me.ClickToCallLabel = New System.Windows.Forms.Label
        Me.ClickToCallLineSeparator = New System.Windows.Forms.Label
        Me.ContactsSeparator = New System.Windows.Forms.Label
        Me.ContactsLabel = New System.Windows.Forms.Label
        Me.ContactsSyncCheckBox = New System.Windows.Forms.CheckBox
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.Location = New System.Drawing.Point(94, 114)
        Me.PhoneLabel.Name = "PhoneLabel"
        Me.PhoneLabel.Size = New System.Drawing.Size(78, 13)
        Me.PhoneLabel.TabIndex = 0
        Me.PhoneLabel.Text = "Phone Number"
        '
        'PassLabel
        '
        Me.PassLabel.AutoSize = True
        Me.PassLabel.Location = New System.Drawing.Point(94, 140)
        Me.PassLabel.Name = "PassLabel"
        Me.PassLabel.Size = New System.Drawing.Size(53, 13)
        Me.PassLabel.TabIndex = 1
        Me.PassLabel.Text = "Password"
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Location = New System.Drawing.Point(178, 111)
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PhoneTextBox.TabIndex = 2
        '
        'PassTextBox
        '
        Me.PassTextBox.Location = New System.Drawing.Point(178, 137)
        Me.PassTextBox.Name = "PassTextBox"
        Me.PassTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PassTextBox.TabIndex = 3
        Me.PassTextBox.UseSystemPasswordChar = True
        '
        'TabDesc1Label
        '
        Me.TabDesc1Label.AutoSize = True
        Me.TabDesc1Label.Location = New System.Drawing.Point(75, 23)
        Me.TabDesc1Label.Name = "TabDesc1Label"
        Me.TabDesc1Label.Size = New System.Drawing.Size(237, 13)
        Me.TabDesc1Label.TabIndex = 5
        Me.TabDesc1Label.Text = "Use this tab to configure Velocity Virtual Office    "
        '
        'TabDesc2Label
        '
        Me.TabDesc2Label.AutoSize = True
        Me.TabDesc2Label.Location = New System.Drawing.Point(75, 42)
        Me.TabDesc2Label.Name = "TabDesc2Label"
        Me.TabDesc2Label.Size = New System.Drawing.Size(179, 13)
        Me.TabDesc2Label.TabIndex = 6
        Me.TabDesc2Label.Text = "integration with Microsoft Outlook     "
        '
        'LogoBox
        '
        Me.LogoBox.Image = CType(resources.GetObject("LogoBox.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(23, 23)
        Me.LogoBox.Name = "LogoBox"
        Me.LogoBox.Size = New System.Drawing.Size(32, 32)
        Me.LogoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoBox.TabIndex = 7
        Me.LogoBox.TabStop = False
        '
        'ClickToCallLabel
        '
        Me.ClickToCallLabel.AutoSize = True
        Me.ClickToCallLabel.Location = New System.Drawing.Point(20, 87)
        Me.ClickToCallLabel.Name = "ClickToCallLabel"
        Me.ClickToCallLabel.Size = New System.Drawing.Size(62, 13)
        Me.ClickToCallLabel.TabIndex = 8
        Me.ClickToCallLabel.Text = "Click-to-Call"
        '
        'ClickToCallLineSeparator
        '
        Me.ClickToCallLineSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ClickToCallLineSeparator.Location = New System.Drawing.Point(95, 93)
        Me.ClickToCallLineSeparator.Name = "ClickToCallLineSeparator"
        Me.ClickToCallLineSeparator.Size = New System.Drawing.Size(296, 2)
        Me.ClickToCallLineSeparator.TabIndex = 9
        '
        'ContactsSeparator
        '
        Me.ContactsSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ContactsSeparator.Location = New System.Drawing.Point(81, 186)
        Me.ContactsSeparator.Name = "ContactsSeparator"
        Me.ContactsSeparator.Size = New System.Drawing.Size(310, 2)
        Me.ContactsSeparator.TabIndex = 10
        '
        'ContactsLabel
        '
        Me.ContactsLabel.AutoSize = True
        Me.ContactsLabel.Location = New System.Drawing.Point(20, 179)
        Me.ContactsLabel.Name = "ContactsLabel"
        Me.ContactsLabel.Size = New System.Drawing.Size(49, 13)
        Me.ContactsLabel.TabIndex = 11
        Me.ContactsLabel.Text = "Contacts"
        '
        'ContactsSyncCheckBox
        '
        Me.ContactsSyncCheckBox.AutoSize = True
        Me.ContactsSyncCheckBox.Location = New System.Drawing.Point(97, 203)
        Me.ContactsSyncCheckBox.Name = "ContactsSyncCheckBox"
        Me.ContactsSyncCheckBox.Size = New System.Drawing.Size(249, 17)
        Me.ContactsSyncCheckBox.TabIndex = 12
        Me.ContactsSyncCheckBox.Text = "Upload Contacts to Virtual Office Address Book"
        Me.ContactsSyncCheckBox.UseVisualStyleBackColor = True
        '
        'VirtualOfficeOutlookPropertyPage
        '
        Me.Controls.Add(Me.ContactsSyncCheckBox)
        Me.Controls.Add(Me.ContactsLabel)
        Me.Controls.Add(Me.ContactsSeparator)
        Me.Controls.Add(Me.ClickToCallLineSeparator)
        Me.Controls.Add(Me.ClickToCallLabel)
        Me.Controls.Add(Me.LogoBox)
        Me.Controls.Add(Me.TabDesc2Label)
        Me.Controls.Add(Me.TabDesc1Label)
        Me.Controls.Add(Me.PassTextBox)
        Me.Controls.Add(Me.PhoneTextBox)
        Me.Controls.Add(Me.PassLabel)
        Me.Controls.Add(Me.PhoneLabel)
        Me.Name = "VirtualOfficeOutlookPropertyPage"
        Me.Size = New System.Drawing.Size(413, 358)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
