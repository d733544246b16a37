<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Me.CustomersIDLbl = New System.Windows.Forms.Label()
        Me.CustomersNameLbl = New System.Windows.Forms.Label()
        Me.CountreIDLbl = New System.Windows.Forms.Label()
        Me.CityIDLbl = New System.Windows.Forms.Label()
        Me.AddressLbl = New System.Windows.Forms.Label()
        Me.MobileLbl = New System.Windows.Forms.Label()
        Me.EmailLbl = New System.Windows.Forms.Label()
        Me.DateAgreeLbl = New System.Windows.Forms.Label()
        Me.NoteeLbl = New System.Windows.Forms.Label()
        Me.Cust_imageLbl = New System.Windows.Forms.Label()
        Me.CityNameLbl = New System.Windows.Forms.Label()
        Me.statusLbl = New System.Windows.Forms.Label()
        Me.LblCustomersID = New System.Windows.Forms.Label()
        Me.TxtCustomersName = New System.Windows.Forms.TextBox()
        Me.TxtCountreID = New System.Windows.Forms.TextBox()
        Me.TxtCityID = New System.Windows.Forms.TextBox()
        Me.TxtAddress = New System.Windows.Forms.TextBox()
        Me.TxtMobile = New System.Windows.Forms.TextBox()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.DtpDateAgree = New System.Windows.Forms.DateTimePicker()
        Me.TxtNotee = New System.Windows.Forms.TextBox()
        Me.PbCust_image = New System.Windows.Forms.PictureBox()
        Me.Cmbcitycode = New System.Windows.Forms.ComboBox()
        Me.Chkstatus = New System.Windows.Forms.CheckBox()
        Me.DGV_Customers = New System.Windows.Forms.DataGridView()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnFirst = New System.Windows.Forms.Button()
        Me.btnLast = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.LstCities = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DeleteImageLbl = New System.Windows.Forms.Label()
        Me.TmrSlideIn = New System.Windows.Forms.Timer(Me.components)
        Me.btnGet = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.DtpDateAgree2 = New System.Windows.Forms.DateTimePicker()
        Me.btnCount = New System.Windows.Forms.Button()
        Me.LblCount = New System.Windows.Forms.Label()
        CType(Me.PbCust_image, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Customers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomersIDLbl
        '
        Me.CustomersIDLbl.Location = New System.Drawing.Point(10, 40)
        Me.CustomersIDLbl.Name = "CustomersIDLbl"
        Me.CustomersIDLbl.Size = New System.Drawing.Size(120, 23)
        Me.CustomersIDLbl.TabIndex = 0
        Me.CustomersIDLbl.Text = "الرقم العميل"
        Me.CustomersIDLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CustomersNameLbl
        '
        Me.CustomersNameLbl.Location = New System.Drawing.Point(10, 70)
        Me.CustomersNameLbl.Name = "CustomersNameLbl"
        Me.CustomersNameLbl.Size = New System.Drawing.Size(120, 23)
        Me.CustomersNameLbl.TabIndex = 1
        Me.CustomersNameLbl.Text = "اسم العميل"
        Me.CustomersNameLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CountreIDLbl
        '
        Me.CountreIDLbl.Location = New System.Drawing.Point(10, 100)
        Me.CountreIDLbl.Name = "CountreIDLbl"
        Me.CountreIDLbl.Size = New System.Drawing.Size(120, 23)
        Me.CountreIDLbl.TabIndex = 2
        Me.CountreIDLbl.Text = "رقم الدولة"
        Me.CountreIDLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CityIDLbl
        '
        Me.CityIDLbl.Location = New System.Drawing.Point(10, 130)
        Me.CityIDLbl.Name = "CityIDLbl"
        Me.CityIDLbl.Size = New System.Drawing.Size(120, 23)
        Me.CityIDLbl.TabIndex = 3
        Me.CityIDLbl.Text = "رقم المدينة"
        Me.CityIDLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddressLbl
        '
        Me.AddressLbl.Location = New System.Drawing.Point(10, 160)
        Me.AddressLbl.Name = "AddressLbl"
        Me.AddressLbl.Size = New System.Drawing.Size(120, 23)
        Me.AddressLbl.TabIndex = 4
        Me.AddressLbl.Text = "العنوان"
        Me.AddressLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MobileLbl
        '
        Me.MobileLbl.Location = New System.Drawing.Point(10, 190)
        Me.MobileLbl.Name = "MobileLbl"
        Me.MobileLbl.Size = New System.Drawing.Size(120, 23)
        Me.MobileLbl.TabIndex = 5
        Me.MobileLbl.Text = "رقم التلفون"
        Me.MobileLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmailLbl
        '
        Me.EmailLbl.Location = New System.Drawing.Point(10, 220)
        Me.EmailLbl.Name = "EmailLbl"
        Me.EmailLbl.Size = New System.Drawing.Size(120, 23)
        Me.EmailLbl.TabIndex = 6
        Me.EmailLbl.Text = "البريد"
        Me.EmailLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateAgreeLbl
        '
        Me.DateAgreeLbl.Location = New System.Drawing.Point(10, 250)
        Me.DateAgreeLbl.Name = "DateAgreeLbl"
        Me.DateAgreeLbl.Size = New System.Drawing.Size(120, 23)
        Me.DateAgreeLbl.TabIndex = 7
        Me.DateAgreeLbl.Text = "التاريخ"
        Me.DateAgreeLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoteeLbl
        '
        Me.NoteeLbl.Location = New System.Drawing.Point(10, 280)
        Me.NoteeLbl.Name = "NoteeLbl"
        Me.NoteeLbl.Size = New System.Drawing.Size(120, 23)
        Me.NoteeLbl.TabIndex = 8
        Me.NoteeLbl.Text = "تذكرة"
        Me.NoteeLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cust_imageLbl
        '
        Me.Cust_imageLbl.Location = New System.Drawing.Point(986, 259)
        Me.Cust_imageLbl.Name = "Cust_imageLbl"
        Me.Cust_imageLbl.Size = New System.Drawing.Size(120, 23)
        Me.Cust_imageLbl.TabIndex = 9
        Me.Cust_imageLbl.Text = "الصور"
        Me.Cust_imageLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CityNameLbl
        '
        Me.CityNameLbl.Location = New System.Drawing.Point(10, 310)
        Me.CityNameLbl.Name = "CityNameLbl"
        Me.CityNameLbl.Size = New System.Drawing.Size(120, 23)
        Me.CityNameLbl.TabIndex = 10
        Me.CityNameLbl.Text = "اسم المدينة"
        Me.CityNameLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'statusLbl
        '
        Me.statusLbl.Location = New System.Drawing.Point(10, 340)
        Me.statusLbl.Name = "statusLbl"
        Me.statusLbl.Size = New System.Drawing.Size(120, 23)
        Me.statusLbl.TabIndex = 11
        Me.statusLbl.Text = "نعم او لا"
        Me.statusLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCustomersID
        '
        Me.LblCustomersID.BackColor = System.Drawing.SystemColors.Window
        Me.LblCustomersID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustomersID.Location = New System.Drawing.Point(130, 40)
        Me.LblCustomersID.Name = "LblCustomersID"
        Me.LblCustomersID.Size = New System.Drawing.Size(300, 23)
        Me.LblCustomersID.TabIndex = 12
        Me.LblCustomersID.Text = "0"
        Me.LblCustomersID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtCustomersName
        '
        Me.TxtCustomersName.Location = New System.Drawing.Point(130, 70)
        Me.TxtCustomersName.Name = "TxtCustomersName"
        Me.TxtCustomersName.Size = New System.Drawing.Size(300, 24)
        Me.TxtCustomersName.TabIndex = 13
        '
        'TxtCountreID
        '
        Me.TxtCountreID.Location = New System.Drawing.Point(130, 100)
        Me.TxtCountreID.Name = "TxtCountreID"
        Me.TxtCountreID.Size = New System.Drawing.Size(300, 24)
        Me.TxtCountreID.TabIndex = 14
        '
        'TxtCityID
        '
        Me.TxtCityID.Location = New System.Drawing.Point(130, 130)
        Me.TxtCityID.Name = "TxtCityID"
        Me.TxtCityID.Size = New System.Drawing.Size(300, 24)
        Me.TxtCityID.TabIndex = 15
        '
        'TxtAddress
        '
        Me.TxtAddress.Location = New System.Drawing.Point(130, 160)
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Size = New System.Drawing.Size(300, 24)
        Me.TxtAddress.TabIndex = 16
        '
        'TxtMobile
        '
        Me.TxtMobile.Location = New System.Drawing.Point(130, 190)
        Me.TxtMobile.Name = "TxtMobile"
        Me.TxtMobile.Size = New System.Drawing.Size(300, 24)
        Me.TxtMobile.TabIndex = 17
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(130, 220)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(300, 24)
        Me.TxtEmail.TabIndex = 18
        '
        'DtpDateAgree
        '
        Me.DtpDateAgree.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpDateAgree.Location = New System.Drawing.Point(130, 250)
        Me.DtpDateAgree.Name = "DtpDateAgree"
        Me.DtpDateAgree.Size = New System.Drawing.Size(128, 24)
        Me.DtpDateAgree.TabIndex = 19
        '
        'TxtNotee
        '
        Me.TxtNotee.Location = New System.Drawing.Point(130, 280)
        Me.TxtNotee.Name = "TxtNotee"
        Me.TxtNotee.Size = New System.Drawing.Size(300, 24)
        Me.TxtNotee.TabIndex = 20
        '
        'PbCust_image
        '
        Me.PbCust_image.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PbCust_image.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PbCust_image.Location = New System.Drawing.Point(986, 84)
        Me.PbCust_image.Name = "PbCust_image"
        Me.PbCust_image.Size = New System.Drawing.Size(120, 169)
        Me.PbCust_image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbCust_image.TabIndex = 21
        Me.PbCust_image.TabStop = False
        '
        'Cmbcitycode
        '
        Me.Cmbcitycode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbcitycode.Location = New System.Drawing.Point(130, 310)
        Me.Cmbcitycode.Name = "Cmbcitycode"
        Me.Cmbcitycode.Size = New System.Drawing.Size(300, 25)
        Me.Cmbcitycode.TabIndex = 22
        '
        'Chkstatus
        '
        Me.Chkstatus.Location = New System.Drawing.Point(130, 340)
        Me.Chkstatus.Name = "Chkstatus"
        Me.Chkstatus.Size = New System.Drawing.Size(300, 23)
        Me.Chkstatus.TabIndex = 23
        Me.Chkstatus.Text = "نعم او لا"
        '
        'DGV_Customers
        '
        Me.DGV_Customers.AllowUserToAddRows = False
        Me.DGV_Customers.AllowUserToDeleteRows = False
        Me.DGV_Customers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGV_Customers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Customers.Location = New System.Drawing.Point(445, 40)
        Me.DGV_Customers.Name = "DGV_Customers"
        Me.DGV_Customers.ReadOnly = True
        Me.DGV_Customers.Size = New System.Drawing.Size(530, 466)
        Me.DGV_Customers.TabIndex = 24
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(10, 380)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(67, 36)
        Me.btnNew.TabIndex = 25
        Me.btnNew.Text = "إضافة"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(82, 380)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(67, 36)
        Me.btnEdit.TabIndex = 26
        Me.btnEdit.Text = "تعديل"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(152, 380)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 36)
        Me.btnSave.TabIndex = 27
        Me.btnSave.Text = "حفظ"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Enabled = False
        Me.btnCancel.Location = New System.Drawing.Point(223, 380)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 36)
        Me.btnCancel.TabIndex = 28
        Me.btnCancel.Text = "إلغاء"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(292, 380)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(67, 36)
        Me.btnDelete.TabIndex = 29
        Me.btnDelete.Text = "حذف"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(363, 380)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 36)
        Me.btnClose.TabIndex = 30
        Me.btnClose.Text = "إغلاق"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.Location = New System.Drawing.Point(10, 425)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(100, 36)
        Me.btnFirst.TabIndex = 31
        Me.btnFirst.Text = ">>"
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.Location = New System.Drawing.Point(117, 425)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(100, 36)
        Me.btnLast.TabIndex = 32
        Me.btnLast.Text = "<<"
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(224, 425)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(100, 36)
        Me.btnPrevious.TabIndex = 33
        Me.btnPrevious.Text = ">"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(331, 425)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(100, 36)
        Me.btnNext.TabIndex = 34
        Me.btnNext.Text = "<"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(10, 470)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(100, 36)
        Me.btnSearch.TabIndex = 35
        Me.btnSearch.Text = "بحث"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'TxtSearch
        '
        Me.TxtSearch.Location = New System.Drawing.Point(130, 475)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(300, 24)
        Me.TxtSearch.TabIndex = 36
        '
        'LstCities
        '
        Me.LstCities.FormattingEnabled = True
        Me.LstCities.ItemHeight = 17
        Me.LstCities.Location = New System.Drawing.Point(986, 309)
        Me.LstCities.Name = "LstCities"
        Me.LstCities.Size = New System.Drawing.Size(120, 140)
        Me.LstCities.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Sienna
        Me.Label2.Location = New System.Drawing.Point(373, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(378, 34)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "بينات العميل"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Sienna
        Me.Label1.Location = New System.Drawing.Point(443, 504)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(308, 34)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "بينات العميل"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DeleteImageLbl
        '
        Me.DeleteImageLbl.Location = New System.Drawing.Point(983, 283)
        Me.DeleteImageLbl.Name = "DeleteImageLbl"
        Me.DeleteImageLbl.Size = New System.Drawing.Size(120, 23)
        Me.DeleteImageLbl.TabIndex = 8
        Me.DeleteImageLbl.Text = " حذف الصور "
        Me.DeleteImageLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGet
        '
        Me.btnGet.Location = New System.Drawing.Point(310, 504)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(75, 38)
        Me.btnGet.TabIndex = 39
        Me.btnGet.Text = "GET"
        Me.btnGet.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(215, 504)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(75, 38)
        Me.btnSet.TabIndex = 40
        Me.btnSet.Text = "SET"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'DtpDateAgree2
        '
        Me.DtpDateAgree2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpDateAgree2.Location = New System.Drawing.Point(302, 250)
        Me.DtpDateAgree2.Name = "DtpDateAgree2"
        Me.DtpDateAgree2.Size = New System.Drawing.Size(128, 24)
        Me.DtpDateAgree2.TabIndex = 19
        '
        'btnCount
        '
        Me.btnCount.Location = New System.Drawing.Point(821, 515)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(75, 23)
        Me.btnCount.TabIndex = 41
        Me.btnCount.Text = "استعلام"
        Me.btnCount.UseVisualStyleBackColor = True
        '
        'LblCount
        '
        Me.LblCount.AutoSize = True
        Me.LblCount.Location = New System.Drawing.Point(933, 517)
        Me.LblCount.Name = "LblCount"
        Me.LblCount.Size = New System.Drawing.Size(42, 17)
        Me.LblCount.TabIndex = 42
        Me.LblCount.Text = "النتيجة"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkOrange
        Me.ClientSize = New System.Drawing.Size(1118, 547)
        Me.Controls.Add(Me.LblCount)
        Me.Controls.Add(Me.btnCount)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.btnGet)
        Me.Controls.Add(Me.LstCities)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CustomersIDLbl)
        Me.Controls.Add(Me.CustomersNameLbl)
        Me.Controls.Add(Me.CountreIDLbl)
        Me.Controls.Add(Me.CityIDLbl)
        Me.Controls.Add(Me.AddressLbl)
        Me.Controls.Add(Me.MobileLbl)
        Me.Controls.Add(Me.EmailLbl)
        Me.Controls.Add(Me.DateAgreeLbl)
        Me.Controls.Add(Me.DeleteImageLbl)
        Me.Controls.Add(Me.NoteeLbl)
        Me.Controls.Add(Me.Cust_imageLbl)
        Me.Controls.Add(Me.CityNameLbl)
        Me.Controls.Add(Me.statusLbl)
        Me.Controls.Add(Me.LblCustomersID)
        Me.Controls.Add(Me.TxtCustomersName)
        Me.Controls.Add(Me.TxtCountreID)
        Me.Controls.Add(Me.TxtCityID)
        Me.Controls.Add(Me.TxtAddress)
        Me.Controls.Add(Me.TxtMobile)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.DtpDateAgree2)
        Me.Controls.Add(Me.DtpDateAgree)
        Me.Controls.Add(Me.TxtNotee)
        Me.Controls.Add(Me.PbCust_image)
        Me.Controls.Add(Me.Cmbcitycode)
        Me.Controls.Add(Me.Chkstatus)
        Me.Controls.Add(Me.DGV_Customers)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.TxtSearch)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCustomers"
        CType(Me.PbCust_image, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Customers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblCustomersID As Label
    Friend WithEvents TxtCustomersName As TextBox
    Friend WithEvents TxtCountreID As TextBox
    Friend WithEvents TxtCityID As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtMobile As TextBox
    Friend WithEvents TxtEmail As TextBox
    Friend WithEvents DtpDateAgree As DateTimePicker
    Friend WithEvents TxtNotee As TextBox
    Friend WithEvents PbCust_image As PictureBox
    Friend WithEvents Cmbcitycode As ComboBox
    Friend WithEvents Chkstatus As CheckBox
    Friend WithEvents DGV_Customers As DataGridView
    Friend WithEvents btnNew As Button
    Friend WithEvents btnEdit As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnFirst As Button
    Friend WithEvents btnLast As Button
    Friend WithEvents btnPrevious As Button
    Friend WithEvents btnNext As Button
    Friend WithEvents btnSearch As Button
    Friend WithEvents TxtSearch As TextBox
    Friend WithEvents CustomersIDLbl As Label
    Friend WithEvents CustomersNameLbl As Label
    Friend WithEvents CountreIDLbl As Label
    Friend WithEvents CityIDLbl As Label
    Friend WithEvents AddressLbl As Label
    Friend WithEvents MobileLbl As Label
    Friend WithEvents EmailLbl As Label
    Friend WithEvents DateAgreeLbl As Label
    Friend WithEvents NoteeLbl As Label
    Friend WithEvents Cust_imageLbl As Label
    Friend WithEvents CityNameLbl As Label
    Friend WithEvents statusLbl As Label
    Friend WithEvents LstCities As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DeleteImageLbl As Label
    Friend WithEvents TmrSlideIn As Timer
    Friend WithEvents btnGet As Button
    Friend WithEvents btnSet As Button
    Friend WithEvents DtpDateAgree2 As DateTimePicker
    Friend WithEvents btnCount As Button
    Friend WithEvents LblCount As Label
End Class
