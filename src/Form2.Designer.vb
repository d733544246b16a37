<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.CustomersNameLbl = New System.Windows.Forms.Label()
        Me.SocialStatusLbl = New System.Windows.Forms.Label()
        Me.CountreIDLbl = New System.Windows.Forms.Label()
        Me.CityIDLbl = New System.Windows.Forms.Label()
        Me.AddressLbl = New System.Windows.Forms.Label()
        Me.MobileLbl = New System.Windows.Forms.Label()
        Me.EmailLbl = New System.Windows.Forms.Label()
        Me.DateAgreeLbl = New System.Windows.Forms.Label()
        Me.NoteeLbl = New System.Windows.Forms.Label()
        Me.Cust_imageLbl = New System.Windows.Forms.Label()
        Me.TxtCustomersName = New System.Windows.Forms.TextBox()
        Me.ChkSocialStatus = New System.Windows.Forms.CheckBox()
        Me.TxtCountreID = New System.Windows.Forms.TextBox()
        Me.TxtCityID = New System.Windows.Forms.TextBox()
        Me.TxtAddress = New System.Windows.Forms.TextBox()
        Me.TxtMobile = New System.Windows.Forms.TextBox()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.DtpDateAgree = New System.Windows.Forms.DateTimePicker()
        Me.TxtNotee = New System.Windows.Forms.TextBox()
        Me.PbCust_image = New System.Windows.Forms.PictureBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.PbCust_image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomersNameLbl
        '
        Me.CustomersNameLbl.Location = New System.Drawing.Point(10, 20)
        Me.CustomersNameLbl.Name = "CustomersNameLbl"
        Me.CustomersNameLbl.Size = New System.Drawing.Size(120, 23)
        Me.CustomersNameLbl.TabIndex = 0
        Me.CustomersNameLbl.Text = "ss"
        Me.CustomersNameLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SocialStatusLbl
        '
        Me.SocialStatusLbl.Location = New System.Drawing.Point(10, 50)
        Me.SocialStatusLbl.Name = "SocialStatusLbl"
        Me.SocialStatusLbl.Size = New System.Drawing.Size(120, 23)
        Me.SocialStatusLbl.TabIndex = 1
        Me.SocialStatusLbl.Text = "sss"
        Me.SocialStatusLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CountreIDLbl
        '
        Me.CountreIDLbl.Location = New System.Drawing.Point(10, 80)
        Me.CountreIDLbl.Name = "CountreIDLbl"
        Me.CountreIDLbl.Size = New System.Drawing.Size(120, 23)
        Me.CountreIDLbl.TabIndex = 2
        Me.CountreIDLbl.Text = "sss"
        Me.CountreIDLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CityIDLbl
        '
        Me.CityIDLbl.Location = New System.Drawing.Point(10, 110)
        Me.CityIDLbl.Name = "CityIDLbl"
        Me.CityIDLbl.Size = New System.Drawing.Size(120, 23)
        Me.CityIDLbl.TabIndex = 3
        Me.CityIDLbl.Text = "ss"
        Me.CityIDLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddressLbl
        '
        Me.AddressLbl.Location = New System.Drawing.Point(10, 140)
        Me.AddressLbl.Name = "AddressLbl"
        Me.AddressLbl.Size = New System.Drawing.Size(120, 23)
        Me.AddressLbl.TabIndex = 4
        Me.AddressLbl.Text = "ss"
        Me.AddressLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MobileLbl
        '
        Me.MobileLbl.Location = New System.Drawing.Point(10, 170)
        Me.MobileLbl.Name = "MobileLbl"
        Me.MobileLbl.Size = New System.Drawing.Size(120, 23)
        Me.MobileLbl.TabIndex = 5
        Me.MobileLbl.Text = "ss"
        Me.MobileLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmailLbl
        '
        Me.EmailLbl.Location = New System.Drawing.Point(10, 200)
        Me.EmailLbl.Name = "EmailLbl"
        Me.EmailLbl.Size = New System.Drawing.Size(120, 23)
        Me.EmailLbl.TabIndex = 6
        Me.EmailLbl.Text = "ss"
        Me.EmailLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateAgreeLbl
        '
        Me.DateAgreeLbl.Location = New System.Drawing.Point(10, 230)
        Me.DateAgreeLbl.Name = "DateAgreeLbl"
        Me.DateAgreeLbl.Size = New System.Drawing.Size(120, 23)
        Me.DateAgreeLbl.TabIndex = 7
        Me.DateAgreeLbl.Text = "sss"
        Me.DateAgreeLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoteeLbl
        '
        Me.NoteeLbl.Location = New System.Drawing.Point(10, 260)
        Me.NoteeLbl.Name = "NoteeLbl"
        Me.NoteeLbl.Size = New System.Drawing.Size(120, 23)
        Me.NoteeLbl.TabIndex = 8
        Me.NoteeLbl.Text = "ss"
        Me.NoteeLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cust_imageLbl
        '
        Me.Cust_imageLbl.Location = New System.Drawing.Point(457, 180)
        Me.Cust_imageLbl.Name = "Cust_imageLbl"
        Me.Cust_imageLbl.Size = New System.Drawing.Size(120, 23)
        Me.Cust_imageLbl.TabIndex = 9
        Me.Cust_imageLbl.Text = "ss"
        Me.Cust_imageLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtCustomersName
        '
        Me.TxtCustomersName.Location = New System.Drawing.Point(130, 20)
        Me.TxtCustomersName.Name = "TxtCustomersName"
        Me.TxtCustomersName.Size = New System.Drawing.Size(300, 24)
        Me.TxtCustomersName.TabIndex = 10
        '
        'ChkSocialStatus
        '
        Me.ChkSocialStatus.Location = New System.Drawing.Point(130, 50)
        Me.ChkSocialStatus.Name = "ChkSocialStatus"
        Me.ChkSocialStatus.Size = New System.Drawing.Size(300, 23)
        Me.ChkSocialStatus.TabIndex = 11
        Me.ChkSocialStatus.Text = "sss"
        '
        'TxtCountreID
        '
        Me.TxtCountreID.Location = New System.Drawing.Point(130, 80)
        Me.TxtCountreID.Name = "TxtCountreID"
        Me.TxtCountreID.Size = New System.Drawing.Size(300, 24)
        Me.TxtCountreID.TabIndex = 12
        '
        'TxtCityID
        '
        Me.TxtCityID.Location = New System.Drawing.Point(130, 110)
        Me.TxtCityID.Name = "TxtCityID"
        Me.TxtCityID.Size = New System.Drawing.Size(300, 24)
        Me.TxtCityID.TabIndex = 13
        '
        'TxtAddress
        '
        Me.TxtAddress.Location = New System.Drawing.Point(130, 140)
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Size = New System.Drawing.Size(300, 24)
        Me.TxtAddress.TabIndex = 14
        '
        'TxtMobile
        '
        Me.TxtMobile.Location = New System.Drawing.Point(130, 170)
        Me.TxtMobile.Name = "TxtMobile"
        Me.TxtMobile.Size = New System.Drawing.Size(300, 24)
        Me.TxtMobile.TabIndex = 15
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(130, 200)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(300, 24)
        Me.TxtEmail.TabIndex = 16
        '
        'DtpDateAgree
        '
        Me.DtpDateAgree.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpDateAgree.Location = New System.Drawing.Point(130, 230)
        Me.DtpDateAgree.Name = "DtpDateAgree"
        Me.DtpDateAgree.Size = New System.Drawing.Size(300, 24)
        Me.DtpDateAgree.TabIndex = 17
        '
        'TxtNotee
        '
        Me.TxtNotee.Location = New System.Drawing.Point(130, 260)
        Me.TxtNotee.Name = "TxtNotee"
        Me.TxtNotee.Size = New System.Drawing.Size(300, 24)
        Me.TxtNotee.TabIndex = 18
        '
        'PbCust_image
        '
        Me.PbCust_image.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PbCust_image.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PbCust_image.Location = New System.Drawing.Point(460, 24)
        Me.PbCust_image.Name = "PbCust_image"
        Me.PbCust_image.Size = New System.Drawing.Size(120, 140)
        Me.PbCust_image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbCust_image.TabIndex = 19
        Me.PbCust_image.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(54, 306)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(208, 36)
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "حفظ"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(256, 306)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(208, 36)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "إلغاء"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Aqua
        Me.ClientSize = New System.Drawing.Size(604, 369)
        Me.Controls.Add(Me.CustomersNameLbl)
        Me.Controls.Add(Me.SocialStatusLbl)
        Me.Controls.Add(Me.CountreIDLbl)
        Me.Controls.Add(Me.CityIDLbl)
        Me.Controls.Add(Me.AddressLbl)
        Me.Controls.Add(Me.MobileLbl)
        Me.Controls.Add(Me.EmailLbl)
        Me.Controls.Add(Me.DateAgreeLbl)
        Me.Controls.Add(Me.NoteeLbl)
        Me.Controls.Add(Me.Cust_imageLbl)
        Me.Controls.Add(Me.TxtCustomersName)
        Me.Controls.Add(Me.ChkSocialStatus)
        Me.Controls.Add(Me.TxtCountreID)
        Me.Controls.Add(Me.TxtCityID)
        Me.Controls.Add(Me.TxtAddress)
        Me.Controls.Add(Me.TxtMobile)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.DtpDateAgree)
        Me.Controls.Add(Me.TxtNotee)
        Me.Controls.Add(Me.PbCust_image)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCustomers"
        CType(Me.PbCust_image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtCustomersName As TextBox
    Friend WithEvents ChkSocialStatus As CheckBox
    Friend WithEvents TxtCountreID As TextBox
    Friend WithEvents TxtCityID As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtMobile As TextBox
    Friend WithEvents TxtEmail As TextBox
    Friend WithEvents DtpDateAgree As DateTimePicker
    Friend WithEvents TxtNotee As TextBox
    Friend WithEvents PbCust_image As PictureBox
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents CustomersNameLbl As Label
    Friend WithEvents SocialStatusLbl As Label
    Friend WithEvents CountreIDLbl As Label
    Friend WithEvents CityIDLbl As Label
    Friend WithEvents AddressLbl As Label
    Friend WithEvents MobileLbl As Label
    Friend WithEvents EmailLbl As Label
    Friend WithEvents DateAgreeLbl As Label
    Friend WithEvents NoteeLbl As Label
    Friend WithEvents Cust_imageLbl As Label
End Class
