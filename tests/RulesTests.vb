' The rules that the window jobs rest on and that need no database.
Public Class RulesTests
    ReadOnly Layer As New CLS_DataAccessLayer

    ' The mobile box as Form1 checks it: 10 digits, one "." then 2 decimals, no letters.
    Function Typed(text As String, key As Char) As KeyPressEventArgs
        Dim e As New KeyPressEventArgs(key)
        Dim captions = Answer(DialogResult.OK, Sub() Layer.No_Using_Char(e, New TextBox With {.Text = text}, 10, 2, False))
        Assert.Equal(If(Char.IsLetter(key), 1, 0), captions.Count)
        Return e
    End Function

    <Fact>
    Sub Mobile_box_takes_digits_up_to_its_length_and_two_decimals()
        Assert.False(Typed("12", "5"c).Handled)
        Assert.False(Typed("12", "."c).Handled)
        Assert.Equal(ChrW(0), Typed("12", "a"c).KeyChar)
        Assert.True(Typed("0123456789", "1"c).Handled)
        Assert.False(Typed("12.3", "4"c).Handled)
        Assert.True(Typed("12.34", "5"c).Handled)
    End Sub

    <Fact>
    Sub Required_fields_stop_at_the_first_missing_one()
        Dim picture As New PictureBox With {.Image = New Bitmap(1, 1)}
        Dim dated As New DateTimePicker With {.Value = Today}
        Assert.Single(Answer(DialogResult.OK, Sub() Assert.Equal(1, CInt(Layer.Tools_IsNotNull({New TextBox With {.Text = " "}, picture, dated}, {"a", "b", "c"}, Today)))))
        Assert.Single(Answer(DialogResult.OK, Sub() Assert.Equal(1, CInt(Layer.Tools_IsNotNull({New TextBox With {.Text = "x"}, New PictureBox, dated}, {"a", "b", "c"}, Today)))))
        Assert.Single(Answer(DialogResult.OK, Sub() Assert.Equal(1, CInt(Layer.Tools_IsNotNull({New TextBox With {.Text = "x"}, picture, dated}, {"a", "b", "c"}, Today.AddDays(-1))))))
        Assert.Empty(Answer(DialogResult.OK, Sub() Assert.Equal(0, CInt(Layer.Tools_IsNotNull({New TextBox With {.Text = "x"}, picture, dated}, {"a", "b", "c"}, Today)))))
    End Sub

    <Fact>
    Sub Add_and_Cancel_swap_the_buttons_inside_panels_too()
        Dim form As New Form, panel As New Panel
        Dim buttons = {"btnSave", "btnCancel", "btnNew", "btnEdit", "btnDelete", "btnClose"}.Select(Function(n) New Button With {.Name = n}).ToArray()
        form.Controls.Add(panel)
        panel.Controls.AddRange(buttons)
        Layer.Control_Button(form, "Add")
        Assert.Equal({True, True, False, False, False, False}, buttons.Select(Function(b) b.Enabled))
        Layer.Control_Button(form, "Cancel")
        Assert.Equal({False, False, True, True, True, True}, buttons.Select(Function(b) b.Enabled))
    End Sub

    <Fact>
    Sub Input_language_switches_to_the_first_and_warns_without_a_second()
        Assert.Empty(Answer(DialogResult.OK, AddressOf Layer.A_To_E))
        Assert.Equal(InputLanguage.InstalledInputLanguages(0).LayoutName, InputLanguage.CurrentInputLanguage.LayoutName)
        Assert.Equal(If(InputLanguage.InstalledInputLanguages.Count > 1, 0, 1), Answer(DialogResult.OK, AddressOf Layer.E_To_A).Count)
    End Sub
End Class
