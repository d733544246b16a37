''' <summary>
''' Shows one customer's record held in Form1._cls_customers: on load, Get_Value copies each field
''' into its control, turning the stored image bytes into a picture.
''' </summary>
Public Class Form2

    Private Sub Get_Value()

        ' With no image bytes, the picture box is cleared rather than left showing anything.
        If Form1._cls_customers.Cust_image IsNot Nothing Then
            Dim arrImage As Byte() = Form1._cls_customers.Cust_image
            Dim ms As New System.IO.MemoryStream(arrImage)
            PbCust_image.Image = System.Drawing.Image.FromStream(ms)
        Else
            PbCust_image.Image = Nothing
        End If

        TxtCustomersName.Text = Form1._cls_customers.CustomersName
        ChkSocialStatus.Checked = Form1._cls_customers.SocialStatus
        TxtCountreID.Text = Form1._cls_customers.CountreID
        TxtCityID.Text = Form1._cls_customers.CityID
        TxtAddress.Text = Form1._cls_customers.Address
        TxtMobile.Text = Form1._cls_customers.Mobile
        TxtEmail.Text = Form1._cls_customers.Email
        DtpDateAgree.Value = Form1._cls_customers.DateAgree
        TxtNotee.Text = Form1._cls_customers.Notee


    End Sub
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Fields are read only once, here, so later changes to the record aren't shown.
        Get_Value()

    End Sub


End Class
