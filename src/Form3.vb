' Loads the customer record held by Form1._cls_customers into the controls when the form opens. On
' save it writes the edited values and picture back through Update_Record, using the ID label to
' pick the record, then has Form1 reload and closes.
Imports System.IO
Public Class Form3
    Private Sub Get_Value()
        If Form1._cls_customers.Cust_image IsNot Nothing Then
            Dim Imagedata As Byte() = Form1._cls_customers.Cust_image
            Dim ms As New MemoryStream(Imagedata)
            ' The stream stays open because a GDI+ image built with FromStream needs its stream
            ' for as long as the image is used.
            PbCust_image.Image = System.Drawing.Image.FromStream(ms)

        Else
            PbCust_image.Image = Nothing
        End If
        LblCustomersID.Text = Form1._cls_customers.CustomersID
        TxtCustomersName.Text = Form1._cls_customers.CustomersName
        ' Any nonzero SocialStatus shows as checked.
        ChkSocialStatus.Checked = Form1._cls_customers.SocialStatus <> 0
        TxtCountreID.Text = Form1._cls_customers.CountreID
        TxtCityID.Text = Form1._cls_customers.CityID
        TxtAddress.Text = Form1._cls_customers.Address
        TxtMobile.Text = Form1._cls_customers.Mobile
        TxtEmail.Text = Form1._cls_customers.Email
        DtpDateAgree.Value = Form1._cls_customers.DateAgree
        TxtNotee.Text = Form1._cls_customers.Notee
    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Get_Value()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim ms As New MemoryStream
        Dim arrImage As Byte()
        If PbCust_image.Image IsNot Nothing Then
            ' Saving in RawFormat keeps the picture's decoded encoding, so a loaded JPEG is
            ' written back as JPEG.
            PbCust_image.Image.Save(ms, PbCust_image.Image.RawFormat)
            arrImage = ms.ToArray()
        Else
            ' With no picture, Nothing is passed to Update_Record.
            arrImage = Nothing
        End If

        Form1._cls_customers.Update_Record(TxtCustomersName.Text, ChkSocialStatus.Checked, TxtCountreID.Text, TxtCityID.Text, TxtAddress.Text, TxtMobile.Text, TxtEmail.Text, DtpDateAgree.Value, TxtNotee.Text, arrImage, LblCustomersID.Text)
        MsgBox("تم تحديث السجل بنجاح", MsgBoxStyle.Information, "تحديث")
        ' Form1 reloads before this form closes, so it shows the updated record.
        Form1._load()
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
