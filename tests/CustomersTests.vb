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
        Assert.Equal(CStr(id), Customers.EcxuteScalarStored("SearchCustomers", {New SqlClient.SqlParameter("@CustomersID", id)}))
    End Sub

    <Fact>
    Sub Both_deletes_by_number_remove_the_customer()
        Dim first = Added("Delete " & Guid.NewGuid.ToString), second = Added("Delete " & Guid.NewGuid.ToString)
        Customers.Delete_Record(first)
        Customers.Delete_Record_With_DGV(second)
        Assert.Equal(0, Customers.Search_Customers(first).Rows.Count + Customers.Search_Customers(second).Rows.Count)
    End Sub
End Class
