' The calls of CLS_CUSTOMERS and CLS_DataAccessLayer that no window makes, against the database.
Public Class CustomersTests
    ReadOnly Customers As New CLS_CUSTOMERS

    <Fact>
    Sub Search_by_number_returns_the_stored_customer()
        Dim id = Added("Search " & Guid.NewGuid.ToString)
        Dim row = Customers.Search_Customers(id).Rows(0)
        Assert.Equal({id, True, 7, 2, "Street 1", "0123456789", "a@b.c", #2024-03-05#, "note"},
                     {row("CustomersID"), row("SocialStatus"), row("CountreID"), row("CityID"), row("Address"), row("Mobile"), row("Email"), row("DateAgree"), row("Notee")})
        Assert.StartsWith("Search ", row("CustomersName"))
        Assert.Equal(Photo(), row("Cust_image"))
        Assert.Equal(CStr(id), Customers.ExecuteScalarStored("SearchCustomers", {New SqlClient.SqlParameter("@CustomersID", id)}))
        ' A procedure that changes data runs once through ExecuteScalarStored.
        Dim name = "Scalar " & Guid.NewGuid.ToString
        Dim values As New Dictionary(Of String, Object) From {{"@CustomersName", name}, {"@SocialStatus", True}, {"@CountreID", 7}, {"@CityID", 2}, {"@Address", "Street 1"},
            {"@Mobile", "0123456789"}, {"@Email", "a@b.c"}, {"@DateAgree", "2024-03-05"}, {"@Notee", "note"}, {"@Cust_image", DBNull.Value}}
        Customers.ExecuteScalarStored("InsertCustomers", values.Select(Function(v) New SqlClient.SqlParameter(v.Key, v.Value)).ToArray())
        Assert.Equal("1", Customers.ExecuteScalarQuery("Select Count(CustomersID) From Customers Where CustomersName = @Name", {New SqlClient.SqlParameter("@Name", name)}))
    End Sub

    <Fact>
    Sub Both_deletes_by_number_remove_the_customer()
        Dim first = Added("Delete " & Guid.NewGuid.ToString), second = Added("Delete " & Guid.NewGuid.ToString)
        Customers.Delete_Record(first)
        Customers.Delete_Record_With_DGV(second)
        Assert.Equal(0, Customers.Search_Customers(first).Rows.Count + Customers.Search_Customers(second).Rows.Count)
    End Sub
End Class
