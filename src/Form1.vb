' A customer-records window that routes all data work through one shared CLS_CUSTOMERS instance:
' cities fill a combo box and a list box, customers fill the grid, and the detail controls are
' bound to a customer table whose position the navigation buttons move through that object's cur.
' Save, delete, search, count and date-range queries either read the controls directly or first
' copy them into the object's properties with Set_Value. The three mouse handlers share the m_
' fields to let the window be dragged by its client area. A timer slides the window down from
' above the screen each time Form1_Load runs, including after every save.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.Common

Public Class Form1
    ''' <summary>
    ''' Carries one record between the controls and the data calls; Delete_Record takes no
    ''' arguments, so its properties must be filled (Set_Value) before it is called.
    ''' </summary>
    Public _cls_customers As New CLS_CUSTOMERS
    Dim dt As New DataTable
    ''' <summary>
    ''' Only compared in Form1_MouseMove, where a Minimized value stops dragging.
    ''' </summary>
    Public m_WindowState As FormWindowState = FormWindowState.Normal
    Public m_Mousepressed As Boolean = False
    ''' <summary>
    ''' Last cursor point of a drag, in screen coordinates.
    ''' </summary>
    Public m_oldx, m_oldy As Integer
    ''' <summary>
    ''' The press point is stored in screen coordinates because the form moves under the cursor
    ''' while dragging, and client coordinates would move with it.
    ''' </summary>
    Private Sub Form1_MouseDown(sender As Object, e As MouseEventArgs)

        Dim ppt As Point = Me.PointToScreen(e.Location)
        m_oldx = ppt.X
        m_oldy = ppt.Y
        m_Mousepressed = True
    End Sub
    Private Sub Form1_MouseUp(sender As Object, e As MouseEventArgs)
        m_Mousepressed = False
    End Sub
    ''' <summary>
    ''' Shifts the form by how far the cursor moved since the last event, then stores the new point
    ''' so each step is relative. Example: press at (500,300), move to (510,296): the form moves 10
    ''' right and 4 up.
    ''' </summary>
    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs)
        If m_Mousepressed AndAlso Not m_WindowState = FormWindowState.Minimized Then

            Dim ppt As Point = Me.PointToScreen(e.Location)
            Me.Location = New Point(Me.Location.X + (ppt.X - m_oldx), Me.Location.Y + (ppt.Y - m_oldy))
            m_oldx = ppt.X
            m_oldy = ppt.Y
        End If
    End Sub
    ''' <summary>
    ''' The mouse handlers have no Handles clause, so these AddHandler lines are what connect them;
    ''' without them dragging does nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.MouseDown, AddressOf Form1_MouseDown
        AddHandler Me.MouseMove, AddressOf Form1_MouseMove
        AddHandler Me.MouseUp, AddressOf Form1_MouseUp
    End Sub
    ''' <summary>
    ''' Picks an image file and shows it; a file that fails to load leaves the picture unchanged and
    ''' shows the exception message.
    ''' </summary>
    Private Sub Cust_imageLbl_Click(sender As Object, e As EventArgs) Handles Cust_imageLbl.Click

        Dim dlg As New OpenFileDialog

        With dlg
            .Filter = "Bitmap file (*.bmp)|*.bmp|TIFF file (*.tif)|*.tif|" &
                      "JPEG file (*.jpg)|*.jpg|PNG file (*.png)|*.png|" &
                      "GIF file (*.gif)|*.gif|All files (*.*)|*.*"
            ' FilterIndex counts from 1, so 6 selects the sixth pair, "All files (*.*)".
            .FilterIndex = 6
            .Title = "Insert Image"
            .InitialDirectory = "C:\Users\Public\Pictures\Sample Pictures"
            .FileName = "Select One Image"
            .ShowHelp = True
        End With

        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                PbCust_image.Load(dlg.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Binds only when the city query returns rows; an empty result leaves the combo box with
    ''' whatever source it had. CityName is displayed and CityID is the value.
    ''' </summary>
    Private Sub Fill_Cmb_Cities()
        Dim _DataTable As DataTable = _cls_customers.Select_Cities
        If _DataTable.Rows.Count > 0 Then
            With Cmbcitycode
                .DataSource = _DataTable
                .DisplayMember = "CityName"
                .ValueMember = "CityID"
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same binding for the list box, from its own call to Select_Cities.
    ''' </summary>
    Private Sub Fill_Lst_Cities()
        Dim _DataTable As DataTable = _cls_customers.Select_Cities
        If _DataTable.Rows.Count > 0 Then
            With LstCities
                .DataSource = _DataTable
                .DisplayMember = "CityName"
                .ValueMember = "CityID"
            End With
        End If
    End Sub
    ''' <summary>
    ''' When the query returns no rows the grid is not given the new table.
    ''' </summary>
    Private Sub Fill_dgv_Select_Customers()
        dt.Clear()
        dt = _cls_customers.Select_Customers
        If dt.Rows.Count > 0 Then
            With DGV_Customers
                .DataSource = dt
                ' Mono's grid makes no column for a Byte() field. The photo's image column goes last,
                ' where .NET puts it and where Format_dgv and Fill_Tools_CurrentRow expect it.
                If .Columns.Contains("Cust_image") Then .Columns.Remove("Cust_image")
                .Columns.Add(New DataGridViewImageColumn With {.Name = "Cust_image", .DataPropertyName = "Cust_image"})
            End With
        End If
    End Sub
    ''' <summary>
    ''' Four parallel 12-entry arrays: index i of each describes the same column, so adding or
    ''' reordering a column means changing all four together. The False entries hide CountreID,
    ''' CityID, Notee and Cust_image.
    ''' </summary>
    Private Sub Format_dgv()
        Dim DataProperty As String() = New String(11) {"CustomersID", "CustomersName", "SocialStatus", "CountreID", "CityID",
                                                       "CityName", "Address", "Mobile", "Email", "DateAgree", "Notee", "Cust_image"}

        Dim DataHeader As String() = New String(11) {"رقم العميل", "اسم العميل", "الحالة", "رقم الدولة", "رقم المدينة",
                                                    "اسم المدينة", "العنوان", "التلفون", "البريد", "العمر", "مذكرة", "الصورة "}

        Dim DataWidth As Integer() = New Integer(11) {30, 0, 40, 20, 20, 60, 60, 50, 60, 30, 0, 0}

        Dim DataVisible As Boolean() = New Boolean(11) {True, True, True, False, False, True, True, True, True, True, False, False}

        _cls_customers.Format_dgv(DataProperty, DataHeader, DataWidth, DataVisible, DGV_Customers)
    End Sub
    ''' <summary>
    ''' Also called by btnSave_Click after a record is added, which refills the city lists and
    ''' repeats the slide-in.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Fill_Cmb_Cities()
        Fill_Lst_Cities()
        ' Starts half a screen height above the top edge and nearly transparent so TmrSlideIn can
        ' slide it in. Example: a 1080 px screen gives Top = -540.
        Me.Top = -(Screen.PrimaryScreen.Bounds.Height / 2)
        ' Mono centres a CenterScreen form again after Load, which would undo this Top; Manual keeps it.
        Me.StartPosition = FormStartPosition.Manual
        Me.Opacity = 0.01
        TmrSlideIn.Enabled = True
        TmrSlideIn.Interval = 25
        _load()

    End Sub
    ''' <summary>
    ''' The grid is filled before Format_dgv because formatting works on its columns; the detail
    ''' controls are bound next and then disabled until btnNew is pressed.
    ''' </summary>
    Sub _load()
        Fill_dgv_Select_Customers()
        Format_dgv()
        Fill_Tools_DataBindings()
        Enabled_Status(False)
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Every 25 ms the form drops 10 px and gains 0.015 opacity, stopping once Top passes the
    ''' vertical centre. Example: a 1080 px screen and a 400 px form give a centre of 340; from
    ''' -540, tick 89 brings Top to 350, about 2.2 s.
    ''' </summary>
    Private Sub TmrSlideIn_Tick(sender As Object, e As EventArgs) Handles TmrSlideIn.Tick
        Me.Top = Me.Top + 10
        If Me.Top > (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2 Then
            TmrSlideIn.Enabled = False
            Me.Opacity = 1

        End If
        Me.Opacity = Me.Opacity + 0.015
    End Sub

    Private Sub DeleteImageLbl_Click(sender As Object, e As EventArgs) Handles DeleteImageLbl.Click
        PbCust_image.Image = Nothing
    End Sub
    ''' <summary>
    ''' Three parallel arrays pair control i with property i and field i. It binds to a fresh
    ''' Select_Customers table, not dt, and the combo box is bound by Text to CityName rather than
    ''' by value.
    ''' </summary>
    Private Sub Fill_Tools_DataBindings()
        Dim _DataTable As DataTable = _cls_customers.Select_Customers
        Dim ListOfControls As Control() = {LblCustomersID, TxtCustomersName, Chkstatus, Cmbcitycode, TxtAddress, TxtMobile, TxtEmail, DtpDateAgree, TxtNotee, PbCust_image}
        Dim ListOfDataMember As String() = {"Text", "Text", "Checked", "Text", "Text", "Text", "Text", "Value", "Text", "Image"}
        Dim ListOfDataField As String() = {"CustomersID", "CustomersName", "SocialStatus", "CityName", "Address", "Mobile", "Email", "DateAgree", "Notee", "Cust_image"}
        _cls_customers.Fill_Tools_DataBindings(ListOfControls, ListOfDataMember, _DataTable, ListOfDataField)
    End Sub

    Private Sub btnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        _cls_customers.cur.Position = 0

    End Sub

    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        _cls_customers.cur.Position = _cls_customers.cur.Count - 1
    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        _cls_customers.cur.Position -= 1
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        _cls_customers.cur.Position += 1
    End Sub
    Private Sub DGV_Customers_Click(sender As Object, e As EventArgs) Handles DGV_Customers.Click
        Fill_Tools_CurrentRow()
    End Sub

    ''' <summary>
    ''' Enables and unlocks the editors, resets them to defaults, then removes the data bindings so
    ''' the blank form is no longer tied to the current row, and switches the buttons to Add mode.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Enabled_Status(True)
        ReadOnly_Status(False)
        _cls_customers.Reset_DefaultValue(Me)
        _cls_customers.Clear_DataBindings(Me)
        _cls_customers.Control_Button(Me, "Add")

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        _cls_customers.Control_Button(Me, "Cancel")
        ReadOnly_Status(False)
    End Sub

    ''' <summary>
    ''' Copies the clicked grid row into twelve controls by column name. Unlike the bindings, it
    ''' also fills TxtCountreID and TxtCityID, the boxes btnSave_Click and Set_Value read the
    ''' country and city IDs from.
    ''' </summary>
    Private Sub Fill_Tools_CurrentRow()
        Dim _ListofControls As Control() = {LblCustomersID, TxtCustomersName, Chkstatus, TxtCountreID, TxtCityID, Cmbcitycode, TxtAddress, TxtMobile, TxtEmail, DtpDateAgree, TxtNotee, PbCust_image}
        Dim _ListofProperty As String() = {"CustomersID", "CustomersName", "SocialStatus", "CountreID", "CityID", "CityName", "Address", "Mobile", "Email", "DateAgree", "Notee", "Cust_image"}
        _cls_customers.Fill_Tools_CurrentRow(_ListofControls, DGV_Customers, _ListofProperty, _ListofControls.Length)
    End Sub

    Private Sub TxtMobile_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMobile.KeyPress
        ' Every key typed in the mobile box goes through No_Using_Char, which receives the event
        ' args.
        _cls_customers.No_Using_Char(e, TxtMobile, 10, 2, False)
    End Sub
    ''' <summary>
    ''' The two arrays pair each checked control with the label used in its message; btnSave_Click
    ''' treats any result above 0 as a failed check.
    ''' </summary>
    Private Function Tools_IsNotNull() As Byte
        Dim ListOfControls As Control() = {LblCustomersID, TxtCustomersName, Cmbcitycode, TxtAddress, TxtMobile, TxtEmail, DtpDateAgree, TxtNotee, PbCust_image}
        Dim ListOfMessages As String() = {"رقم العميل", "اسم العميل", "اسم المدينة", "العنوان", "التلفون", "البريد", "العمر", "مذكرة", "الصورة "}
        Return _cls_customers.Tools_IsNotNull(ListOfControls, ListOfMessages, Now)
    End Function

    ''' <summary>
    ''' Steps run in order: required-field check, a duplicate check on CustomersName in the
    ''' Customers table, image conversion, insert, then a full reload.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If Tools_IsNotNull() > 0 Then Exit Sub

        If _cls_customers.Ascertain_Items_Count("CustomersName", "Customers", TxtCustomersName.Text.Trim, "بيانات السجل موجودة من السابق") > 0 Then Exit Sub

        Dim _strmImage As New MemoryStream
        Dim _imageArray() As Byte
        If PbCust_image.Image IsNot Nothing Then
            ' Saving in the image's RawFormat keeps the stored bytes in the format the image was
            ' loaded from.
            PbCust_image.Image.Save(_strmImage, PbCust_image.Image.RawFormat)
            _imageArray = _strmImage.ToArray()
        Else
            _imageArray = Nothing
        End If
        ' City and country IDs come from the TxtCityID and TxtCountreID boxes, not from the
        ' Cmbcitycode selection.
        _cls_customers.Add_Record(TxtCustomersName.Text, Chkstatus.Checked, TxtCountreID.Text, TxtCityID.Text, TxtAddress.Text, TxtMobile.Text, TxtEmail.Text, DtpDateAgree.Value, TxtNotee.Text, _imageArray)
        MsgBox("تم إضافة السجل بنجاح", MsgBoxStyle.Information, "حفظ")
        ' Reloads lists, grid and bindings so the new row appears, and restarts the slide-in.
        Form1_Load(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' _load passes False, so these controls start disabled until btnNew_Click enables them.
    ''' </summary>
    Private Sub Enabled_Status(_Value As Boolean)
        Dim ListOfControls As Control() = {LblCustomersID, TxtCustomersName, Chkstatus, Cmbcitycode, TxtAddress, TxtMobile, TxtEmail, DtpDateAgree, TxtNotee, PbCust_image}
        _cls_customers.Enabled_Status(ListOfControls, _Value)
    End Sub

    ''' <summary>
    ''' Button2 (No) is the default answer; Set_Value then copies the displayed record into
    ''' _cls_customers before Delete_Record runs, and _load refreshes grid and bindings.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        If MessageBox.Show("هل أنت متأكد من مواصلة عملية الحذف؟", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Set_Value()
        _cls_customers.Delete_Record()
        MsgBox("تم حذف السجل بنجاح", MsgBoxStyle.Information, "حذف")
        _load()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        TxtCustomersName.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Only these five text boxes change; the check box, combo box, date picker and picture are
    ''' left to Enabled_Status.
    ''' </summary>
    Private Sub ReadOnly_Status(_Value As Boolean)
        Dim ListOfControls As Control() = {TxtCustomersName, TxtAddress, TxtMobile, TxtEmail, TxtNotee}
        _cls_customers.ReadOnly_Status(ListOfControls, _Value)
    End Sub

    ''' <summary>
    ''' Copies the displayed record into _cls_customers, image first as bytes in its RawFormat, or
    ''' Nothing when no picture is shown.
    ''' </summary>
    Private Sub Set_Value()
        Dim _strmImage As New MemoryStream
        If PbCust_image.Image IsNot Nothing Then
            PbCust_image.Image.Save(_strmImage, PbCust_image.Image.RawFormat)
            _cls_customers.Cust_image = _strmImage.ToArray()
        Else
            _cls_customers.Cust_image = Nothing
        End If
        _cls_customers.CustomersID = LblCustomersID.Text
        _cls_customers.CustomersName = TxtCustomersName.Text
        _cls_customers.SocialStatus = Chkstatus.Checked
        _cls_customers.CountreID = TxtCountreID.Text
        _cls_customers.CityID = TxtCityID.Text
        _cls_customers.Address = TxtAddress.Text
        _cls_customers.Mobile = TxtMobile.Text
        _cls_customers.Email = TxtEmail.Text
        _cls_customers.DateAgree = DtpDateAgree.Value
        _cls_customers.Notee = TxtNotee.Text
    End Sub

    ''' <summary>
    ''' Reverse of Set_Value. The MemoryStream is not closed because Image.FromStream needs its
    ''' stream kept open for the image's lifetime.
    ''' </summary>
    Private Sub Get_Value()
        If _cls_customers.Cust_image IsNot Nothing Then
            Dim _StreamImage As New MemoryStream(_cls_customers.Cust_image)
            PbCust_image.Image = Image.FromStream(_StreamImage)
        Else
            PbCust_image.Image = Nothing
        End If
        LblCustomersID.Text = _cls_customers.CustomersID
        TxtCustomersName.Text = _cls_customers.CustomersName
        Chkstatus.Checked = _cls_customers.SocialStatus
        TxtCountreID.Text = _cls_customers.CountreID
        TxtCityID.Text = _cls_customers.CityID
        TxtAddress.Text = _cls_customers.Address
        TxtMobile.Text = _cls_customers.Mobile
        TxtEmail.Text = _cls_customers.Email
        DtpDateAgree.Value = _cls_customers.DateAgree
        TxtNotee.Text = _cls_customers.Notee
    End Sub
    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        Set_Value()
    End Sub

    ''' <summary>
    ''' The shown record is copied into _cls_customers before Form3's default instance is opened.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Set_Value()
        Form3.Show()
    End Sub

    'البحث
    Private Sub Fill_dgv_2Date_Customers()
        ' Replaces the grid's source with customers whose dates fall between the two pickers.
        With DGV_Customers
            ' DtpDateAgree is also the record's date field. Here it serves as the start of the
            ' range and DtpDateAgree2 as the end.
            .DataSource = _cls_customers.SearchBetweenTwoDate_Customers(DtpDateAgree.Value, DtpDateAgree2.Value)
        End With
    End Sub
    ' Mono raises no CloseUp; it gives the picker the focus back as its calendar closes.
    Private Sub DtpDateAgree2_CloseUp(sender As Object, e As EventArgs) Handles DtpDateAgree2.CloseUp, DtpDateAgree2.GotFocus
        ' Runs on either event, so the grid is refiltered whenever the end date picker closes or
        ' takes focus.
        Fill_dgv_2Date_Customers()
    End Sub
    ''' <summary>
    ''' Val reads the leading number of the search text: "12abc" gives 12 and non-numeric text gives
    ''' 0. After the search the controls are filled from the object's properties, so they show what
    ''' Search_Customers left there.
    ''' </summary>
    Private Sub Search_Customers()
        _cls_customers.CustomersID = Val(TxtSearch.Text)
        Dim _dt As DataTable = _cls_customers.Search_Customers()
        If _dt.Rows.Count > 0 Then
            LblCustomersID.Text = _cls_customers.CustomersID.ToString
            TxtCustomersName.Text = _cls_customers.CustomersName
            Chkstatus.Checked = _cls_customers.SocialStatus
            TxtCountreID.Text = _cls_customers.CountreID.ToString
            TxtCityID.Text = _cls_customers.CityID.ToString
            TxtAddress.Text = _cls_customers.Address
            TxtMobile.Text = _cls_customers.Mobile
            TxtEmail.Text = _cls_customers.Email
            DtpDateAgree.Value = _cls_customers.DateAgree
            TxtNotee.Text = _cls_customers.Notee


            Dim ImageArray As Byte()
            Dim _Stream As New MemoryStream

            If _cls_customers.Cust_image IsNot Nothing Then
                ImageArray = _cls_customers.Cust_image
                _Stream.Write(ImageArray, 0, ImageArray.Length)
                ' Write leaves the position at the end; the image is read from the start.
                _Stream.Position = 0
                PbCust_image.Image = Image.FromStream(_Stream)
            Else
                PbCust_image.Image = Nothing
            End If
            DGV_Customers.DataSource = _dt
        Else
            _cls_customers.Reset_DefaultValue(Me)
            ' The source is cleared first because a bound grid does not allow Rows.Clear.
            DGV_Customers.DataSource = Nothing
            DGV_Customers.Rows.Clear()
            MsgBox(" عفواً . لا يوجد بيانات ", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Search_Customers()
    End Sub
    Private Sub btnCount_Click(sender As Object, e As EventArgs) Handles btnCount.Click
        ' The check box state is put on the object before the count query runs.
        _cls_customers.SocialStatus = Chkstatus.Checked
        LblCount.Text = _cls_customers.Select_Count_CustomersID
    End Sub

    ''' <summary>
    ''' Shows whatever record _cls_customers currently holds, for example one stored earlier by
    ''' btnSet.
    ''' </summary>
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        Get_Value()
    End Sub
End Class
