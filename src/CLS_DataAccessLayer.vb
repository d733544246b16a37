' Wraps one SQL Server connection, read from the "DBTurbo5" connection string, with helpers that
' run stored procedures or text commands and return a DataTable, nothing, or a single value. The
' command helpers open the shared Con, run the command and close it in a Finally block, while the
' Select helpers leave opening and closing to the data adapter. The rest are WinForms helpers that
' clear, bind, fill, validate or lock controls, several of them recursing through child controls.
' Ascertain_Items_Count builds on ExecuteScalarQuery to warn about existing values.
Imports System.Data.SqlClient

Public Class CLS_DataAccessLayer

    Public Con As SqlConnection


    ''' <summary>
    ''' Each instance holds its own connection.
    ''' </summary>
    Public Sub New()
        Con = New SqlConnection(Configuration.ConfigurationManager.ConnectionStrings("DBTurbo5").ConnectionString)
    End Sub
    Public Sub Open()
        ' Open is idempotent, so a caller that already opened Con can call the helpers without
        ' getting an exception for opening twice.
        If Con.State = ConnectionState.Open Then Return
        Con.Open()
    End Sub
    Public Sub Close()
        If Con.State = ConnectionState.Open Then Con.Close()
    End Sub

    ''' <summary>
    ''' Fill opens Con itself when it is closed and restores its earlier state afterwards, so no
    ''' Open or Close call is needed here. A null Param runs the procedure without parameters.
    ''' </summary>
    Public Function SelectDataStored(SP As String, Param As SqlParameter()) As DataTable
        Dim Cmd As New SqlCommand
        Cmd.Connection = Con
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.CommandText = SP
        If Param IsNot Nothing Then
            Cmd.Parameters.AddRange(Param)
        End If
        Dim da As New SqlDataAdapter(Cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Same path as SelectDataStored, but Txt is run as plain SQL text; values should go through
    ''' Param instead of being joined into Txt.
    ''' </summary>
    Public Function SelectDataQuery(Txt As String, Param As SqlParameter()) As DataTable
        Dim Cmd As New SqlCommand
        Cmd.Connection = Con
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = Txt
        If Param IsNot Nothing Then
            Cmd.Parameters.AddRange(Param)
        End If
        Dim da As New SqlDataAdapter(Cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Public Sub ExecuteCommandStored(SP As String, Param As SqlParameter())
        Dim Cmd As New SqlCommand
        Cmd.Connection = Con
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.CommandText = SP
        If Param IsNot Nothing Then
            Cmd.Parameters.AddRange(Param)
        End If
        ' The Finally always closes Con, even if the caller had opened it before this call and
        ' even if ExecuteNonQuery throws.
        Open()
        Try
            Cmd.ExecuteNonQuery()
        Finally
            Close()
        End Try
    End Sub

    Public Sub ExecuteCommandQuery(Txt As String, Param As SqlParameter())
        Dim Cmd As New SqlCommand
        Cmd.Connection = Con
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = Txt
        If Param IsNot Nothing Then
            Cmd.Parameters.AddRange(Param)
        End If
        ' Open, then close in Finally, exactly as in ExecuteCommandStored.
        Open()
        Try
            Cmd.ExecuteNonQuery()
        Finally
            Close()
        End Try
    End Sub

    Public Function ExecuteScalarStored(SP As String, Param As SqlParameter()) As Object
        Dim Cmd As New SqlCommand
        ' Result is a String, so the value comes back as text inside an Object; for example a
        ' count of 7 returns "7", and DBNull returns "0".
        Dim Result As String
        Cmd.Connection = Con
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.CommandText = SP
        If Param IsNot Nothing Then Cmd.Parameters.AddRange(Param)
        Open()
        Try
            ' The command runs once, so a procedure that changes data applies its change once.
            Dim Scalar As Object = Cmd.ExecuteScalar
            ' A database NULL becomes 0. An empty result set makes ExecuteScalar return Nothing,
            ' which passes this check and is returned as Nothing.
            If Scalar IsNot DBNull.Value Then
                Result = Scalar
            Else
                Result = 0
            End If
        Finally
            Close()
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Text-command twin of ExecuteScalarStored, with the same DBNull-to-"0" rule and the same
    ''' close in Finally.
    ''' </summary>
    Public Function ExecuteScalarQuery(Txt As String, Param As SqlParameter()) As Object
        Dim Cmd As New SqlCommand
        Dim Result As String
        Cmd.Connection = Con
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = Txt
        If Param IsNot Nothing Then Cmd.Parameters.AddRange(Param)
        Open()
        Try
            Dim Scalar As Object = Cmd.ExecuteScalar
            If Scalar IsNot DBNull.Value Then
                Result = Scalar
            Else
                Result = 0
            End If
        Finally
            Close()
        End Try
        Return Result

    End Function

    Public Sub Reset_DefaultValue(ByVal _Control As Control)
        ' ctl is late-bound, so Text, Checked, Value and Image are looked up at run time on each
        ' matching control type. Controls that have children are handled recursively.
        For Each ctl In _Control.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Text = ""
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.Checked = False
            End If
            If TypeOf (ctl) Is DateTimePicker Then
                ctl.Value = Today
            End If
            If TypeOf (ctl) Is PictureBox Then
                ctl.Image = Nothing
            End If
            If ctl.HasChildren = True Then
                Reset_DefaultValue(ctl)
            End If
        Next
    End Sub

    Public Sub Clear_DataBindings(ByVal _Control As Control)
        For Each ctl In _Control.Controls
            ' Clears bindings on every control at every depth, typically before the binding source
            ' is replaced.
            ctl.DataBindings.Clear()
            If ctl.HasChildren = True Then
                Clear_DataBindings(ctl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The four arrays are read by column index, so each needs at least dgv.Columns.Count entries.
    ''' Column 0 takes ColumnsText(0), ColumnsWidth(0) and ColumnsVisible(0).
    ''' </summary>
    Public Sub Format_dgv(ColumnsName As String(), ColumnsText As String(), ColumnsWidth As Integer(), ColumnsVisible As Boolean(), dgv As DataGridView)
        For i As Integer = 0 To dgv.Columns.Count - 1
            dgv.Columns(i).HeaderText = ColumnsText(i)
            ' A width of 0 sets the column's AutoSizeMode to None, which keeps it out of the
            ' grid-wide Fill mode set after the loop.
            If ColumnsWidth(i) = 0 Then
                dgv.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Else
                dgv.Columns(i).Width = ColumnsWidth(i)
            End If
            dgv.Columns(i).Visible = ColumnsVisible(i)
        Next
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

    Public Sub Fill_Tools_DataBindings(ByVal Control As Control(), ByVal TypeData As String(), ByVal dt As DataTable, ByVal Field As String())
        For I As Integer = 0 To Control.Count - 1
            Control(I).DataBindings.Clear()
            ' The three arrays are parallel to Control. Formatting is enabled, and
            ' OnPropertyChanged writes each change back to dt right away rather than on
            ' validation.
            Control(I).DataBindings.Add(TypeData(I), dt, Field(I), True, DataSourceUpdateMode.OnPropertyChanged)
        Next
    End Sub

    Public Sub Fill_Tools_CurrentRow(ByVal Control As Control(), ByVal dgv As DataGridView, ByVal Column As String(), ByVal colCount As Integer)
        ' Nothing to copy when the grid has no rows.
        If dgv.RowCount = 0 Then Return
        ' colCount 0 means every grid column; otherwise the first colCount entries are used. For
        ' example, colCount 3 runs i from 0 to 2, so Control and Column need at least that many
        ' items.
        If colCount = 0 Then
            colCount = dgv.ColumnCount - 1
        Else
            colCount = colCount - 1
        End If

        For i As Integer = 0 To colCount

            With dgv.CurrentRow
                If TypeOf (Control(i)) Is Label Then
                    Control(i).Text = .Cells(Column(i)).Value.ToString
                End If
                If TypeOf (Control(i)) Is TextBox Then
                    Control(i).Text = .Cells(Column(i)).Value.ToString

                End If
                If TypeOf (Control(i)) Is ComboBox Then
                    Control(i).Text = .Cells(Column(i)).Value.ToString

                End If

                If TypeOf (Control(i)) Is CheckBox Then
                    ' The cell value is converted implicitly, so the column must hold values that
                    ' convert to Boolean, and for the DateTimePicker below, to Date.
                    DirectCast(Control(i), CheckBox).Checked = .Cells(Column(i)).Value
                End If

                If TypeOf (Control(i)) Is DateTimePicker Then
                    DirectCast(Control(i), DateTimePicker).Value = .Cells(Column(i)).Value
                End If

                If TypeOf (Control(i)) Is PictureBox Then
                    If Not .Cells(Column(i)).Value Is DBNull.Value Then
                        ' The cell holds image bytes. The MemoryStream is left open because an
                        ' Image made by FromStream needs its stream for as long as the image
                        ' lives.
                        Dim B() As Byte = .Cells(Column(i)).Value
                        Dim M As New IO.MemoryStream(B)
                        DirectCast(Control(i), PictureBox).Image = Drawing.Image.FromStream(M)
                    Else
                        DirectCast(Control(i), PictureBox).Image = Nothing
                    End If
                End If
            End With
        Next
    End Sub


    ''' <summary>
    ''' KeyPress filter for numeric entry: at most _Length integer digits, and up to _Decimal digits
    ''' after one "." when _Decimal is above 0.
    ''' </summary>
    Public Sub No_Using_Char(ByVal e As KeyPressEventArgs, ByVal _TextBox As Control, ByVal _Length As Integer, ByVal _Decimal As Byte, ByVal _Negative As Boolean)
        If TypeOf (_TextBox) Is TextBox Or TypeOf (_TextBox) Is ComboBox Then
            ' Control keys such as Backspace are always let through before any length check.
            If Char.IsControl(e.KeyChar) Then
                Return
            End If
            Dim DecimalPoint As String = ""
            Dim MinusSign As String = ""
            ' MaxLength starts at _Length and grows by 1 for a "-" and by 1 plus _Decimal once a "."
            ' is typed. For example, _Length 5, _Decimal 2 and text "-12." give
            ' MaxLength = 5 + 1 + 3 = 9.
            Dim MaxLength As Integer = _Length
            If _Negative = False Then
                MinusSign = "-"
            Else
                MinusSign = Nothing
            End If
            If _TextBox.Text.Contains("-") Then
                MaxLength += 1
            End If
            If _Decimal > 0 Then
                DecimalPoint = "."
                If _TextBox.Text.Contains(".") Then
                    MaxLength += 1 + _Decimal
                Else
                    ' With no "." yet and the integer part full, a "." returns unhandled and is
                    ' accepted. For example, _Length 3 and text "123" still let "." start the
                    ' decimal part.
                    If _TextBox.Text.Length = MaxLength Then
                        If e.KeyChar = "." Then
                            Return
                        End If
                    End If
                End If
            Else
                DecimalPoint = Nothing
            End If
            If _TextBox.Text.Length < MaxLength Then
                ' The first operand compares e.Handled with Not IsDigit rather than assigning it.
                ' With Handled still False, it is true for digits, so digits and the listed keys
                ' take this branch and everything else gets the warning.
                If (e.Handled = Not Char.IsDigit(e.KeyChar)) Or e.KeyChar = ControlChars.Back Or e.KeyChar = DecimalPoint Or (e.KeyChar = MinusSign And _TextBox.Text.IndexOf("-") = -1) Then
                    If _TextBox.Text.Contains(".") Then
                        Dim ArrOfStrings = _TextBox.Text.Split(".")
                        ' Once a "." exists, only digits are allowed while the decimal part is
                        ' shorter than _Decimal. For example, with _Decimal 2 and text "5.1" a
                        ' digit passes, but with "5.12" every key is blocked.
                        If ArrOfStrings(1).Length < _Decimal Then
                            If Not Char.IsDigit(e.KeyChar) Then e.Handled = True
                        Else
                            e.Handled = True
                            Return
                        End If
                    End If
                Else
                    MessageBox.Show(e.KeyChar & "  عفواً لا يمكنك كتابة أحرف ، لقد ادخلت ", "تنبية", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                    e.KeyChar = ""
                End If
            Else
                ' At MaxLength characters every printable key is blocked.
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns how many rows of _TableName have _Field equal to _Field_Tool, and shows
    ''' Msg_Ascertain when there is at least one, so the caller can reject a duplicate.
    ''' </summary>
    Public Function Ascertain_Items_Count(_Field As String, _TableName As String, _Field_Tool As String, Msg_Ascertain As String) As Integer
        Dim Count As Integer = 0
        Dim MyParm(0) As SqlParameter
        ' A Nothing or empty value returns 0 without querying.
        If _Field_Tool = Nothing Then
            Return Count
        End If
        MyParm(0) = New SqlParameter("@" & _Field, SqlDbType.NVarChar, -1)
        MyParm(0).Value = _Field_Tool
        ' Field and table names are joined into the SQL text, while the value goes through an
        ' NVarChar(max) parameter named after the field. The String result of ExecuteScalarQuery
        ' is converted to Integer.
        Count = ExecuteScalarQuery("Select Count(" & _Field & ") From " & _TableName & " Where " & _Field & " =@" & _Field, MyParm)
        If Count > 0 Then
            MessageBox.Show(Msg_Ascertain, "تنبيه", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
        End If
        Return Count
    End Function
    Public Sub Control_Button(ByVal _Control As Control, ProcedureName As String)
        For Each ctl In _Control.Controls
            ' Buttons are found by Name at every depth. "Add" enables Save and Cancel and disables
            ' New, Edit, Delete and Close, "Cancel" does the opposite, and any other ProcedureName
            ' only recurses.
            If ProcedureName = "Add" Then
                If ctl.Name = "btnSave" Or ctl.Name = "btnCancel" Then
                    ctl.Enabled = True
                ElseIf ctl.Name = "btnNew" Or ctl.Name = "btnEdit" Or ctl.Name = "btnDelete" Or ctl.Name = "btnClose" Then
                    ctl.Enabled = False
                End If
            ElseIf ProcedureName = "Cancel" Then
                If ctl.Name = "btnSave" Or ctl.Name = "btnCancel" Then
                    ctl.Enabled = False
                ElseIf ctl.Name = "btnNew" Or ctl.Name = "btnEdit" Or ctl.Name = "btnDelete" Or ctl.Name = "btnClose" Then
                    ctl.Enabled = True
                End If
            End If
            If ctl.HasChildren = True Then
                Control_Button(ctl, ProcedureName)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns 1 at the first failed check, after showing a warning, and 0 when every control
    ''' passes. Checks stop at the first failure.
    ''' </summary>
    Public Function Tools_IsNotNull(ByVal Control As Control(), ByVal Label As String(), ByVal _date As Date) As Byte
        Dim X As Byte = 0

        For I = 0 To Control.Count - 1

            If TypeOf (Control(I)) Is Label Or TypeOf (Control(I)) Is TextBox Or TypeOf (Control(I)) Is ComboBox Then
                ' Only the text controls get focus after a failure. For a PictureBox the check is
                ' for a missing image, and for a DateTimePicker it is for a date later than _date.
                If Control(I).Text.Trim = Nothing Then
                    MessageBox.Show("عفواً ،يجب إدخال البيانات في حقل  " & Label(I), "تنبيه", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                    X = 1
                    Control(I).Focus()
                    Exit For
                End If
            Else

                If TypeOf (Control(I)) Is PictureBox Then
                    If DirectCast(Control(I), PictureBox).Image Is Nothing Then
                        MessageBox.Show("  عفواً ،يجب إدراج صورة في مربع   " & Label(I), "تنبيه", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                        X = 1
                        Exit For
                    End If
                Else
                    If TypeOf (Control(I)) Is DateTimePicker Then
                        If DirectCast(Control(I), DateTimePicker).Value > _date Then
                            MessageBox.Show("  عفواً ،يجب التدقيق في إدخال تاريخ صحيح في  " & Label(I), "تنبيه", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                            X = 1
                            Exit For
                        End If
                    End If
                End If
            End If

        Next
        Return X
    End Function
    Public Sub ReadOnly_Status(ByVal Control As Control(), ByVal _Value As Boolean)
        For I As Integer = 0 To Control.Count - 1
            ' Only TextBoxes take ReadOnly; other controls in the array are skipped.
            ' Enabled_Status below, by contrast, applies to every control.
            If TypeOf (Control(I)) Is TextBox Then
                DirectCast(Control(I), TextBox).ReadOnly = _Value
            End If
        Next
    End Sub
    Public Sub Enabled_Status(ByVal Control As Control(), ByVal _Value As Boolean)
        For I As Integer = 0 To Control.Count - 1
            Control(I).Enabled = _Value
        Next
    End Sub

    Public Sub E_To_A()
        Try
            ' Selects installed input language index 1, and A_To_E selects index 0. With too few
            ' installed languages, the index error is caught and its message shown.
            InputLanguage.CurrentInputLanguage = InputLanguage.InstalledInputLanguages(1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub A_To_E()
        Try
            InputLanguage.CurrentInputLanguage = InputLanguage.InstalledInputLanguages(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
