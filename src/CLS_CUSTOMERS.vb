' Reads and writes rows of the Customers table through query and stored-procedure helpers
' inherited from CLS_DataAccessLayer. The properties hold one customer at a time. Delete_Record(),
' the parameterless Search_Customers and Select_Count_CustomersID read those properties rather
' than taking arguments, so callers must set them first. Search_Customers() also fills them from
' the matching row through Set_Value. Select_Customers is the only method that assigns cur.
Imports System.Data.SqlClient
Public Class CLS_CUSTOMERS
    Inherits CLS_DataAccessLayer

    ''' <summary>
    ''' Stays Nothing until Select_Customers runs. After that it is tied to the table returned by
    ''' the latest call.
    ''' </summary>
    Public cur As CurrencyManager

    Dim _CustomersID As Integer
    Public Property CustomersID() As Integer
        Get
            Return _CustomersID
        End Get
        Set(ByVal value As Integer)
            _CustomersID = value
        End Set
    End Property


    Dim _CustomersName As String
    Public Property CustomersName() As String
        Get
            Return _CustomersName
        End Get
        Set(ByVal value As String)
            _CustomersName = value
        End Set
    End Property


    ''' <summary>
    ''' Held as Byte, while Add_Record and Update_Record take this value as Boolean. Both forms are
    ''' sent to the database as a Bit parameter.
    ''' </summary>
    Dim _SocialStatus As Byte
    Public Property SocialStatus() As Byte
        Get
            Return _SocialStatus
        End Get
        Set(ByVal value As Byte)
            _SocialStatus = value
        End Set
    End Property


    Dim _CountreID As Integer
    Public Property CountreID() As Integer
        Get
            Return _CountreID
        End Get
        Set(ByVal value As Integer)
            _CountreID = value
        End Set
    End Property


    Dim _CityID As Integer
    Public Property CityID() As Integer
        Get
            Return _CityID
        End Get
        Set(ByVal value As Integer)
            _CityID = value
        End Set
    End Property


    Dim _Address As String
    Public Property Address() As String
        Get
            Return _Address
        End Get
        Set(ByVal value As String)
            _Address = value
        End Set
    End Property


    Dim _Mobile As String
    Public Property Mobile() As String
        Get
            Return _Mobile
        End Get
        Set(ByVal value As String)
            _Mobile = value
        End Set
    End Property


    Dim _Email As String
    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal value As String)
            _Email = value
        End Set
    End Property


    Dim _DateAgree As Date
    Public Property DateAgree() As Date
        Get
            Return _DateAgree
        End Get
        Set(ByVal value As Date)
            _DateAgree = value
        End Set
    End Property


    Dim _Notee As String
    Public Property Notee() As String
        Get
            Return _Notee
        End Get
        Set(ByVal value As String)
            _Notee = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing means no image. Set_Value turns a DBNull column into Nothing, and the add and update
    ''' methods turn Nothing back into DBNull.
    ''' </summary>
    Dim _Cust_image() As Byte
    Public Property Cust_image() As Byte()
        Get
            Return _Cust_image
        End Get
        Set(ByVal value() As Byte)
            _Cust_image = value
        End Set
    End Property

#Region "Select"
    Public Function Select_Cities() As DataTable
        ' Passes Nothing for the parameters because the query has no placeholders and returns
        ' every city.
        Return SelectDataQuery("Select CityID,CityName From Cities ", Nothing)
    End Function
    Public Function Select_Customers() As DataTable
        ' The inner join drops any customer whose CityID has no matching row in Cities, so such
        ' customers do not appear here. CityName comes from Cities and is not stored on Customers.
        Dim Dt As DataTable = SelectDataQuery("SELECT dbo.Customers.CustomersID, dbo.Customers.CustomersName, dbo.Customers.SocialStatus, dbo.Customers.CountreID, dbo.Customers.CityID, dbo.Cities.CityName, dbo.Customers.Address, dbo.Customers.Mobile, 
                            dbo.Customers.Email, dbo.Customers.DateAgree, dbo.Customers.Notee, dbo.Customers.Cust_image
                            FROM dbo.Customers INNER JOIN
                            dbo.Cities ON dbo.Customers.CityID = dbo.Cities.CityID ", Nothing)

        ' The manager is looked up in Form1's BindingContext with this exact DataTable as the key.
        ' It therefore tracks position only for controls on Form1 bound to the returned Dt, not to
        ' some other copy of the data.
        cur = CType(Form1.BindingContext(Dt), CurrencyManager)

        Return Dt
    End Function
#End Region


#Region "InsertCustomers"
    Public Sub Add_Record(ByVal CustomersName As String, ByVal SocialStatus As Boolean, ByVal CountreID As Integer, ByVal CityID As Integer, ByVal Address As String, ByVal Mobile As String, ByVal Email As String, ByVal DateAgree As Date, ByVal Notee As String, ByVal Cust_image() As Byte)
        ' P(9) declares indices 0 through 9, giving ten slots, one per argument. The
        ' InsertCustomers procedure must accept these parameter names.
        Dim P(9) As SqlParameter
        P(0) = New SqlParameter("@CustomersName", SqlDbType.NVarChar, 100) With {.Value = CustomersName}
        P(1) = New SqlParameter("@SocialStatus", SqlDbType.Bit) With {.Value = SocialStatus}
        P(2) = New SqlParameter("@CountreID", SqlDbType.Int) With {.Value = CountreID}
        P(3) = New SqlParameter("@CityID", SqlDbType.Int) With {.Value = CityID}
        P(4) = New SqlParameter("@Address", SqlDbType.NVarChar, 100) With {.Value = Address}
        P(5) = New SqlParameter("@Mobile", SqlDbType.NVarChar, 30) With {.Value = Mobile}
        P(6) = New SqlParameter("@Email", SqlDbType.NVarChar, 100) With {.Value = Email}
        P(7) = New SqlParameter("@DateAgree", SqlDbType.Date) With {.Value = DateAgree}
        P(8) = New SqlParameter("@Notee", SqlDbType.NVarChar, 100) With {.Value = Notee}

        ' A SqlParameter whose Value is Nothing is treated as not supplied. DBNull.Value is needed
        ' to store SQL NULL.
        If Cust_image IsNot Nothing Then
            P(9) = New SqlParameter("@Cust_image", SqlDbType.Image) With {.Value = Cust_image}
        Else
            P(9) = New SqlParameter("@Cust_image", SqlDbType.Image) With {.Value = DBNull.Value}
        End If


        ExecuteCommandStored("InsertCustomers", P)
    End Sub
#End Region

#Region "UpdateCustomers"
    Public Sub Update_Record(ByVal CustomersName As String, ByVal SocialStatus As Boolean, ByVal CountreID As Integer, ByVal CityID As Integer, ByVal Address As String, ByVal Mobile As String, ByVal Email As String, ByVal DateAgree As Date, ByVal Notee As String, ByVal Cust_image() As Byte, ByVal CustomersID As Integer)
        ' P(10) gives eleven slots. The last one, CustomersID, is used only in the WHERE clause.
        Dim P(10) As SqlParameter
        P(0) = New SqlParameter("@CustomersName", SqlDbType.NVarChar, 100) With {.Value = CustomersName}
        P(1) = New SqlParameter("@SocialStatus", SqlDbType.Bit) With {.Value = SocialStatus}
        P(2) = New SqlParameter("@CountreID", SqlDbType.Int) With {.Value = CountreID}
        P(3) = New SqlParameter("@CityID", SqlDbType.Int) With {.Value = CityID}
        P(4) = New SqlParameter("@Address", SqlDbType.NVarChar, 100) With {.Value = Address}
        P(5) = New SqlParameter("@Mobile", SqlDbType.NVarChar, 30) With {.Value = Mobile}
        P(6) = New SqlParameter("@Email", SqlDbType.NVarChar, 100) With {.Value = Email}
        P(7) = New SqlParameter("@DateAgree", SqlDbType.Date) With {.Value = DateAgree}
        P(8) = New SqlParameter("@Notee", SqlDbType.NVarChar, 100) With {.Value = Notee}

        If Cust_image IsNot Nothing Then
            P(9) = New SqlParameter("@Cust_image", SqlDbType.Image) With {.Value = Cust_image}
        Else
            P(9) = New SqlParameter("@Cust_image", SqlDbType.Image) With {.Value = DBNull.Value}
        End If

        P(10) = New SqlParameter("@CustomersID", SqlDbType.Int) With {.Value = CustomersID}


        ' Every listed column is overwritten, including Cust_image. Passing Nothing for the image
        ' clears a stored picture rather than keeping it.
        ExecuteCommandQuery("Update Customers Set CustomersName = @CustomersName,SocialStatus = @SocialStatus,CountreID = @CountreID,CityID = @CityID,Address = @Address,Mobile = @Mobile,Email = @Email,DateAgree = @DateAgree,Notee = @Notee,Cust_image = @Cust_image Where CustomersID = @CustomersID ", P)
    End Sub
#End Region

#Region "DeleteCustomers"
    ''' <summary>
    ''' Takes the ID as an argument and runs inline SQL. Delete_Record_With_DGV sends the same
    ''' statement.
    ''' </summary>
    Public Sub Delete_Record(ByVal CustomersID As Integer)
        Dim P(0) As SqlParameter
        P(0) = New SqlParameter("@CustomersID", SqlDbType.Int) With {.Value = CustomersID}

        ExecuteCommandQuery("Delete From  Customers  Where CustomersID = @CustomersID ", P)
    End Sub
#End Region


#Region "DeleteCustomers"
    Public Sub Delete_Record_With_DGV(ByVal CustomersID As Integer)
        Dim P(0) As SqlParameter
        P(0) = New SqlParameter("@CustomersID", SqlDbType.Int) With {.Value = CustomersID}

        ExecuteCommandQuery("Delete From  Customers  Where CustomersID = @CustomersID ", P)
    End Sub
#End Region

#Region "DeleteCustomers"
    ''' <summary>
    ''' Uses the CustomersID property and the DeleteCustomers stored procedure. If the property was
    ''' never set, the ID sent is 0.
    ''' </summary>
    Public Sub Delete_Record()
        Dim P(0) As SqlParameter
        P(0) = New SqlParameter("@CustomersID", SqlDbType.Int) With {.Value = CustomersID}

        ExecuteCommandStored("DeleteCustomers", P)
    End Sub
#End Region


#Region "SearchCustomers"
    ''' <summary>
    ''' Calls the SearchCustomers procedure and only returns the table. Unlike the parameterless
    ''' overload, it leaves the properties untouched.
    ''' </summary>
    Public Function Search_Customers(ByVal CustomersID As Integer) As DataTable
        Dim P(0) As SqlParameter
        P(0) = New SqlParameter("@CustomersID", SqlDbType.Int) With {.Value = CustomersID}

        Return SelectDataStored("SearchCustomers", P)

    End Function
#End Region

#Region "SearchCustomersBetweenDate"
    Public Function SearchBetweenTwoDate_Customers(ByVal DateAgree As Date, ByVal DateAgree2 As Date) As DataTable
        Dim P(1) As SqlParameter
        P(0) = New SqlParameter("@DateAgree", SqlDbType.Date) With {.Value = DateAgree}
        P(1) = New SqlParameter("@DateAgree2", SqlDbType.Date) With {.Value = DateAgree2}

        ' Both bounds are inclusive. For example, 2024-01-01 to 2024-01-31 includes customers
        ' dated on either end. If the first date is later than the second, no rows match. The
        ' result carries neither CustomersID nor CityName.
        Return SelectDataQuery("Select CustomersName,SocialStatus,CountreID,CityID,Address,Mobile,Email,DateAgree,Notee,Cust_image From Customers Where DateAgree >= @DateAgree And DateAgree <= @DateAgree2   ", P)

    End Function
#End Region


#Region "Search"
    ''' <summary>
    ''' Filters on the CustomersID property. When no row matches, Dt is still returned, empty, and
    ''' the properties keep their previous values.
    ''' </summary>
    Public Function Search_Customers() As DataTable
        Dim P(0) As SqlParameter
        P(0) = New SqlParameter("@CustomersID", SqlDbType.Int) With {.Value = CustomersID}


        Dim Dt As DataTable = SelectDataQuery("Select CustomersID,CustomersName,SocialStatus,CountreID,CityID,Address,Mobile,Email,DateAgree,Notee,Cust_image From Customers Where CustomersID  =  @CustomersID ", P)

        If Dt.Rows.Count > 0 Then
            Set_Value(Dt)
        End If

        Return Dt
    End Function

#End Region

#Region "Set_Value"
    Private Sub Set_Value(ByVal dt As DataTable)
        ' DBNull has a single shared instance, so a reference comparison with DBNull.Value detects
        ' NULL.
        If dt.Rows(0)("Cust_image") IsNot DBNull.Value Then
            Cust_image = dt.Rows(0)("Cust_image")
        Else
            Cust_image = Nothing
        End If

        ' These assignments rely on VB's implicit conversion from Object. Only Cust_image is
        ' checked for DBNull, so the remaining columns must be non-null for the string and date
        ' conversions to succeed.
        CustomersID = dt.Rows(0)("CustomersID")
        CustomersName = dt.Rows(0)("CustomersName")
        SocialStatus = dt.Rows(0)("SocialStatus")
        CountreID = dt.Rows(0)("CountreID")
        CityID = dt.Rows(0)("CityID")
        Address = dt.Rows(0)("Address")
        Mobile = dt.Rows(0)("Mobile")
        Email = dt.Rows(0)("Email")
        DateAgree = dt.Rows(0)("DateAgree")
        Notee = dt.Rows(0)("Notee")

    End Sub
#End Region

#Region "Select_Count_CustomersID"
    ''' <summary>
    ''' Counts customers whose SocialStatus equals the current property value. Set SocialStatus
    ''' before calling, because a default of 0 counts the rows stored as false.
    ''' </summary>
    Public Function Select_Count_CustomersID() As Integer
        Dim P(0) As SqlParameter
        P(0) = New SqlParameter("@SocialStatus", SqlDbType.Bit) With {.Value = SocialStatus}

        ' COUNT always returns a number, so this yields 0 when no customer matches and never NULL.
        Return CInt(ExecuteScalarQuery("Select Count(CustomersID) From Customers Where SocialStatus  =  @SocialStatus ", P))
    End Function
#End Region


End Class
