' What the tests share: the program's main window as it starts, a stored customer, the message boxes
' answered as the user would, and the control events that a mouse raises.
Imports System.Drawing.Imaging
Imports System.IO
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module Helpers
    ''' <summary>A new Form1 default instance, shown, as Application.Run shows it.</summary>
    Function Shown() As Form1
        Global.copy_paste.My.MyProject.Forms.Form1 = Nothing
        Global.copy_paste.My.MyProject.Forms.Form1.Show()
        Return Global.copy_paste.My.MyProject.Forms.Form1
    End Function

    ''' <summary>A photo as the program stores it: the bytes of a PNG file.</summary>
    Function Photo() As Byte()
        Using picture As New Bitmap(4, 4), stream As New MemoryStream
            picture.Save(stream, ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>Stores a customer through Add_Record and returns its number.</summary>
    Function Added(name As String, Optional status As Boolean = True, Optional agreed As Date = #2024-03-05#) As Integer
        Dim customers As New CLS_CUSTOMERS
        customers.Add_Record(name, status, 7, 2, "Street 1", "0123456789", "a@b.c", agreed, "note", Photo())
        Return customers.ExecuteScalarQuery("Select Max(CustomersID) From Customers", Nothing)
    End Function

    ''' <summary>Runs action, answering each message box it shows with result; returns their captions.</summary>
    Function Answer(result As DialogResult, action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each box In Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal).ToList()
                                           captions.Add(box.Text)
                                           box.DialogResult = result
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return captions
    End Function

    ''' <summary>Raises a control's event as the mouse would, through its On method, such as OnClick.</summary>
    Sub Raise(control As Control, method As String)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks the grid row of the customer with the given number.</summary>
    Sub ClickRow(main As Form1, id As Integer)
        main.DGV_Customers.CurrentCell = main.DGV_Customers.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("CustomersID").Value = id).Cells(1)
        Raise(main.DGV_Customers, "OnClick")
    End Sub
End Module
