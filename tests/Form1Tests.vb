' The jobs of the main window and of Form3, each as its user does it, through the default instance
' Form1 against the database.
Public Class Form1Tests
    ReadOnly Customers As New CLS_CUSTOMERS

    Function Names(main As Form1) As List(Of Object)
        Return main.DGV_Customers.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("CustomersName").Value).ToList()
    End Function

    Function Stored(id As Integer, field As String) As Object
        Dim found = Customers.Search_Customers(id)
        Return If(found.Rows.Count = 0, Nothing, found.Rows(0)(field))
    End Function

    Sub Fill(main As Form1, name As String)
        main.TxtCustomersName.Text = name
        main.TxtCountreID.Text = "7"
        main.TxtCityID.Text = "2"
        main.TxtAddress.Text = "Street 1"
        main.TxtMobile.Text = "0123456789"
        main.TxtEmail.Text = "a@b.c"
        main.TxtNotee.Text = "note"
        main.PbCust_image.Image = Image.FromStream(New IO.MemoryStream(Photo()))
    End Sub

    <Fact>
    Sub Start_lists_the_cities_and_customers_and_shows_the_first_one_disabled()
        Added("Start " & Guid.NewGuid.ToString)
        Dim main = Shown()
        Dim cities = Customers.Select_Cities.Rows.Count
        Assert.Equal({cities, cities}, {main.Cmbcitycode.Items.Count, main.LstCities.Items.Count})
        Assert.Equal(Customers.Select_Customers.Rows.Count, main.DGV_Customers.Rows.Count)
        Assert.Equal("اسم العميل", main.DGV_Customers.Columns("CustomersName").HeaderText)
        Assert.Equal({"CountreID", "CityID", "Notee", "Cust_image"}, main.DGV_Customers.Columns.Cast(Of DataGridViewColumn).Where(Function(c) Not c.Visible).Select(Function(c) c.Name))
        Assert.Equal(Names(main)(0), main.TxtCustomersName.Text)
        Assert.False(main.TxtCustomersName.Enabled)
        Assert.True(main.Top < 0 AndAlso main.Opacity < 0.1)
        Dim until = Now.AddSeconds(10)
        While main.TmrSlideIn.Enabled AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.Equal(1.0, main.Opacity)
        Assert.True(main.Top > 0)
    End Sub

    <Fact>
    Sub A_grid_row_click_shows_every_field_of_its_customer()
        Dim id = Added("Show " & Guid.NewGuid.ToString, False, #2023-07-08#)
        Dim main = Shown()
        Raise(main.DeleteImageLbl, "OnClick")
        Assert.Null(main.PbCust_image.Image)
        ClickRow(main, id)
        Assert.Equal({CStr(id), Stored(id, "CustomersName"), "7", "2", "Aden", "Street 1", "0123456789", "a@b.c", "note"},
                     {main.LblCustomersID.Text, main.TxtCustomersName.Text, main.TxtCountreID.Text, main.TxtCityID.Text, main.Cmbcitycode.Text, main.TxtAddress.Text, main.TxtMobile.Text, main.TxtEmail.Text, main.TxtNotee.Text})
        Assert.False(main.Chkstatus.Checked)
        Assert.Equal(#2023-07-08#, main.DtpDateAgree.Value)
        Assert.NotNull(main.PbCust_image.Image)
    End Sub

    <Fact>
    Sub Browse_buttons_move_the_fields()
        Added("Browse " & Guid.NewGuid.ToString, True)
        Added("Browse " & Guid.NewGuid.ToString, False)
        Dim main = Shown()
        Dim all = Names(main)
        main.btnNext.PerformClick()
        Assert.Equal(all(1), main.TxtCustomersName.Text)
        main.btnLast.PerformClick()
        Assert.Equal(all.Last, main.TxtCustomersName.Text)
        Assert.False(main.Chkstatus.Checked)
        main.btnPrevious.PerformClick()
        Assert.Equal(all(all.Count - 2), main.TxtCustomersName.Text)
        Assert.True(main.Chkstatus.Checked)
        main.btnFirst.PerformClick()
        Assert.Equal(all(0), main.TxtCustomersName.Text)
    End Sub

    <Fact>
    Sub New_then_Save_stores_the_customer_and_lists_it()
        Dim name = "Add " & Guid.NewGuid.ToString
        Dim main = Shown()
        main.btnNew.PerformClick()
        Fill(main, name)
        Assert.Equal({"حفظ"}, Answer(DialogResult.OK, AddressOf main.btnSave.PerformClick))
        Assert.Contains(name, Names(main))
    End Sub

    <Fact>
    Sub Save_refuses_a_blank_or_a_stored_name()
        Dim name = "Stored " & Guid.NewGuid.ToString
        Added(name)
        Dim main = Shown()
        Dim count = Customers.Select_Customers.Rows.Count
        main.btnNew.PerformClick()
        Fill(main, " ")
        Assert.Equal({"تنبيه"}, Answer(DialogResult.OK, AddressOf main.btnSave.PerformClick))
        Fill(main, name)
        Assert.Equal({"تنبيه"}, Answer(DialogResult.OK, AddressOf main.btnSave.PerformClick))
        Assert.Equal(count, Customers.Select_Customers.Rows.Count)
    End Sub

    <Fact>
    Sub Cancel_gives_the_buttons_back()
        Dim main = Shown()
        main.btnNew.PerformClick()
        main.btnCancel.PerformClick()
        Assert.Equal({False, False, True, True, True, True}, {main.btnSave, main.btnCancel, main.btnNew, main.btnEdit, main.btnDelete, main.btnClose}.Select(Function(b) b.Enabled))
    End Sub

    <Fact>
    Sub Edit_saves_in_Form3_what_its_Close_leaves()
        Dim id = Added("Edit " & Guid.NewGuid.ToString)
        Dim main = Shown()
        ClickRow(main, id)
        main.btnEdit.PerformClick()
        Dim edit = Global.copy_paste.My.MyProject.Forms.Form3
        Assert.Equal(CStr(id), edit.LblCustomersID.Text)
        edit.TxtAddress.Text = "Changed"
        edit.btnClose.PerformClick()
        Assert.Equal("Street 1", Stored(id, "Address"))
        main.btnEdit.PerformClick()
        edit = Global.copy_paste.My.MyProject.Forms.Form3
        edit.TxtAddress.Text = "Changed"
        Assert.Equal({"تحديث"}, Answer(DialogResult.OK, AddressOf edit.btnSave.PerformClick))
        Assert.True(edit.IsDisposed)
        Assert.Equal("Changed", Stored(id, "Address"))
        Assert.Equal("Changed", main.DGV_Customers.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("CustomersID").Value = id).Cells("Address").Value)
    End Sub

    <Fact>
    Sub Delete_removes_the_selected_customer_on_Yes_only()
        Dim id = Added("Delete " & Guid.NewGuid.ToString)
        Dim main = Shown()
        ClickRow(main, id)
        Assert.Single(Answer(DialogResult.No, AddressOf main.btnDelete.PerformClick))
        Assert.NotNull(Stored(id, "CustomersID"))
        Assert.Equal({"تنبيه", "حذف"}, Answer(DialogResult.Yes, AddressOf main.btnDelete.PerformClick))
        Assert.Null(Stored(id, "CustomersID"))
        Assert.Equal(Customers.Select_Customers.Rows.Count, main.DGV_Customers.Rows.Count)
    End Sub

    <Fact>
    Sub Search_by_number_shows_the_customer_or_clears_the_fields()
        Dim id = Added("Search " & Guid.NewGuid.ToString)
        Dim main = Shown()
        Raise(main.DeleteImageLbl, "OnClick")
        main.TxtSearch.Text = CStr(id)
        main.btnSearch.PerformClick()
        Assert.Equal({Stored(id, "CustomersName"), 1}, {main.TxtCustomersName.Text, main.DGV_Customers.Rows.Count})
        Assert.NotNull(main.PbCust_image.Image)
        main.TxtSearch.Text = "999999"
        Assert.Single(Answer(DialogResult.OK, AddressOf main.btnSearch.PerformClick))
        Assert.Equal({"", 0}, {main.TxtCustomersName.Text, main.DGV_Customers.Rows.Count})
    End Sub

    <Fact>
    Sub Closing_the_end_date_lists_the_customers_dated_between_both_ends()
        Dim tag = Guid.NewGuid.ToString
        For Each agreed In {#1989-12-31#, #1990-01-01#, #1990-01-05#, #1990-01-10#, #1990-01-11#}
            Added(tag & agreed.ToString("dd"), True, agreed)
        Next
        Dim main = Shown()
        main.DtpDateAgree.Value = #1990-01-01#
        main.DtpDateAgree2.Value = #1990-01-10#
        Assert.True(main.DtpDateAgree2.Focus())
        Assert.Equal({tag & "01", tag & "05", tag & "10"}, Names(main))
    End Sub

    <Fact>
    Sub Count_shows_how_many_customers_have_the_ticked_status()
        Added("Count " & Guid.NewGuid.ToString, True)
        Added("Count " & Guid.NewGuid.ToString, False)
        Dim main = Shown()
        For Each status In {True, False}
            main.Chkstatus.Checked = status
            main.btnCount.PerformClick()
            Assert.Equal(Customers.Select_Customers.Rows.Cast(Of DataRow).Count(Function(r) r("SocialStatus") = status).ToString, main.LblCount.Text)
        Next
    End Sub

    <Fact>
    Sub GET_puts_back_the_fields_that_SET_kept()
        Dim id = Added("Set " & Guid.NewGuid.ToString)
        Dim main = Shown()
        ClickRow(main, id)
        main.btnSet.PerformClick()
        main.TxtCustomersName.Text = "x"
        main.TxtAddress.Text = "y"
        main.btnGet.PerformClick()
        Assert.Equal({Stored(id, "CustomersName"), "Street 1"}, {main.TxtCustomersName.Text, main.TxtAddress.Text})
    End Sub

    <Fact>
    Sub Close_disposes_the_window()
        Dim main = Shown()
        main.btnClose.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub
End Class
