Imports UserControls

''' <summary>
''' One test for each job of Form1 and Form2, used as a person would: inputs, buttons, clicks.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Panel1's inputs are filled as typed text, and Button1 copies them into row "0". The
    ''' assertions also pin the display formats each row cell applies: "121212" shows as "12/12/12",
    ''' "1230" as "12:30" and "1234567" as "123-4567".
    ''' </summary>
    <Fact>
    Public Sub SetRowWritesEveryInputIntoTheRow()
        Using form = OpenForm1()
            Find(Of Control)(form, "Panel1", "UcTextBox1").Text = "abc"
            Find(Of Control)(form, "Panel1", "UcNumber1").Text = "12.5"
            Find(Of Control)(form, "Panel1", "UcDate1").Text = "121212"
            Find(Of Control)(form, "Panel1", "UcDate2").Text = "1230"
            Find(Of Control)(form, "Panel1", "UcPost1").Text = "1234567"
            ' The row combo is expected to take "003" from this box as its SelectedValue, which is
            ' compared as the string "003" below.
            Find(Of Control)(form, "Panel1", "TXT_コンボ設定用").Text = "003"
            Find(Of CheckBox)(form, "Panel1", "UcCheckBox1").Checked = True
            ' Only UcRadioButton2 of its pair is checked, so the row is expected to have
            ' MelravexRadioButton2 set and MelravexRadioButton1 cleared.
            Find(Of RadioButton)(form, "Panel1", "UcRadioButton2").Checked = True
            Find(Of RadioButton)(form, "Panel1", "RDO1").Checked = True

            Click(form, "Button1")

            ' Rows are reached by their index as a control name, found anywhere below
            ' UcMultirowTest1.
            Dim row = Find(Of Control)(form, "UcMultirowTest1", "0")
            Assert.Equal("abc", Find(Of Control)(row, "MelravexTextBox1").Text)
            Assert.Equal("12.5", Find(Of Control)(row, "MelravexNumber1").Text)
            Assert.Equal("12/12/12", Find(Of Control)(row, "MelravexDate1").Text)
            Assert.Equal("12:30", Find(Of Control)(row, "MelravexDate2").Text)
            Assert.Equal("123-4567", Find(Of Control)(row, "MelravexPost1").Text)
            Assert.Equal("003", Find(Of ComboBox)(row, "MelravexCombo1").SelectedValue)
            Assert.True(Find(Of CheckBox)(row, "MelravexCheckBox1").Checked)
            Assert.False(Find(Of RadioButton)(row, "MelravexRadioButton1").Checked)
            Assert.True(Find(Of RadioButton)(row, "MelravexRadioButton2").Checked)
            Assert.True(Find(Of RadioButton)(row, "RDO1").Checked)
            Assert.False(Find(Of RadioButton)(row, "RDO2").Checked)
        End Using
    End Sub

    ''' <summary>
    ''' Row "0" is filled directly, then Button2 prints each cell into Panel2's text boxes and the
    ''' footer total.
    ''' </summary>
    <Fact>
    Public Sub GetRowShowsTheRowAndTheFooterTotal()
        Using form = OpenForm1()
            Dim row = Find(Of Control)(form, "UcMultirowTest1", "0")
            Find(Of Control)(row, "MelravexTextBox1").Text = "xyz"
            Find(Of Control)(row, "MelravexNumber1").Text = "3"
            Find(Of Control)(row, "MelravexDate1").Text = "121212"
            Find(Of Control)(row, "MelravexDate2").Text = "0930"
            Find(Of Control)(row, "MelravexPost1").Text = "7654321"
            Find(Of ComboBox)(row, "MelravexCombo1").SelectedValue = "001"
            Find(Of CheckBox)(row, "MelravexCheckBox1").Checked = True
            Find(Of RadioButton)(row, "MelravexRadioButton1").Checked = True
            Find(Of RadioButton)(row, "RDO2").Checked = True

            Click(form, "Panel2", "Button2")

            ' Carriage returns are dropped so that each expected line can end with a plain line
            ' feed whether the boxes use CrLf or Lf.
            Dim shown = Function(name As String) Find(Of Control)(form, "Panel2", name).Text.Replace(vbCr, "")
            Assert.Equal("xyz" & vbLf, shown("TextBox1"))
            Assert.Equal("3" & vbLf, shown("TextBox2"))
            ' The date cell "121212" and the time cell "0930" are shown together in one box as
            ' "12/12/12 09:30".
            Assert.Equal("12/12/12 09:30" & vbLf, shown("TextBox3"))
            Assert.Equal("765-4321" & vbLf, shown("TextBox4"))
            Assert.Equal("値：001" & vbLf & "表示：あいうえお" & vbLf, shown("TextBox5"))
            Assert.Equal("True" & vbLf, shown("TextBox6"))
            Assert.Equal("ラジオ1=True, ラジオ2=False" & vbLf, shown("TextBox8"))
            Assert.Equal("RDO1=False, RDO2=True" & vbLf, shown("TextBox9"))
            ' Only row 0 was given a number here, and the total 3 is shown with two decimals.
            Assert.Equal("3.00", shown("TXT_数値合計"))
        End Using
    End Sub

    ''' <summary>
    ''' 1234.5 in row 0 plus 0.25 in row 2 gives 1234.75, which both totals show as "1,234.75", with
    ''' a thousands separator and two decimals.
    ''' </summary>
    <Fact>
    Public Sub ChangingANumberCellRecomputesHeaderAndFooterTotals()
        Using form = OpenForm1()
            Find(Of Control)(form, "UcMultirowTest1", "0", "MelravexNumber1").Text = "1234.5"
            Find(Of Control)(form, "UcMultirowTest1", "2", "MelravexNumber1").Text = "0.25"

            Assert.Equal("1,234.75", Find(Of Control)(form, "UcMultirowTest1", "TXT_数値合計H").Text)
            Assert.Equal("1,234.75", Find(Of Control)(form, "UcMultirowTest1", "TXT_数値合計F").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Button5 inserts a row at the index typed in TXT_指定行.
    ''' </summary>
    <Fact>
    Public Sub InsertRowPutsANewRowAtTheIndexAndRenamesLaterRowsOneUp()
        Using form = OpenForm1()
            Dim rows = Find(Of Control)(form, "UcMultirowTest1", "PNL_Row")
            Dim former1 = Find(Of Control)(rows, "1")
            Find(Of Control)(form, "GroupBox2", "TXT_指定行").Text = "1"

            Click(form, "GroupBox2", "Button5")

            Assert.Equal({"0", "1", "2", "3"}, From row As Control In rows.Controls Select row.Name)
            ' Assert.Same checks identity, so the old row "1" must be the same object, now renamed
            ' "2" and moved to index 2, not a rebuilt copy.
            Assert.Same(former1, rows.Controls(2))
            ' The new row at index 1 must be a RowTest.
            Assert.IsType(Of UcMultirowControls.RowTest)(rows.Controls(1))
        End Using
    End Sub

    ''' <summary>
    ''' Entering a cell of row 1 makes it the active row before it is deleted. Entering TXT_指定行 then
    ''' moves focus out of the rows so that Button6 can act.
    ''' </summary>
    <Fact>
    Public Sub DeleteRowRemovesTheRowAtTheIndexAndRenamesLaterRowsOneDown()
        Using form = OpenForm1()
            Dim rows = Find(Of Control)(form, "UcMultirowTest1", "PNL_Row")
            Dim former2 = Find(Of Control)(rows, "2")
            Enter(Find(Of Control)(rows, "1", "MelravexDate1"))
            Enter(Find(Of Control)(form, "GroupBox2", "TXT_指定行"))
            Find(Of Control)(form, "GroupBox2", "TXT_指定行").Text = "1"

            Click(form, "GroupBox2", "Button6")

            Assert.Equal({"0", "1"}, From row As Control In rows.Controls Select row.Name)
            ' The old row "2" is kept and renamed "1" after row 1 is removed.
            Assert.Same(former2, rows.Controls(1))
            ' The deleted row was the active one, so no row is active now.
            Click(form, "GroupBox1", "Button3")
            Assert.Equal("", Find(Of Control)(form, "GroupBox1", "TXT_アクティブ行").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Entering a cell is enough to make its row and cell active, and Button3 writes their names
    ''' into GroupBox1.
    ''' </summary>
    <Fact>
    Public Sub GetActiveShowsTheRowAndCellLastEntered()
        Using form = OpenForm1()
            Enter(Find(Of Control)(form, "UcMultirowTest1", "1", "MelravexDate1"))

            Click(form, "GroupBox1", "Button3")

            Assert.Equal("1", Find(Of Control)(form, "GroupBox1", "TXT_アクティブ行").Text)
            Assert.Equal("MelravexDate1", Find(Of Control)(form, "GroupBox1", "TXT_アクティブセル").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Button4 picks the cell that focus goes to when it enters a row. "x" names no row, so it has
    ''' no effect before any row has been active.
    ''' </summary>
    <Fact>
    Public Sub SetActiveSendsFocusEnteringTheRowsToThatCell()
        Using form = OpenForm1()
            Find(Of Control)(form, "GroupBox1", "TXT_アクティブ行").Text = "x"
            Find(Of Control)(form, "GroupBox1", "TXT_アクティブセル").Text = "MelravexNumber1"
            ' No row has been active yet, so this sets nothing.
            Click(form, "GroupBox1", "Button4")
            Find(Of Control)(form, "GroupBox1", "TXT_アクティブ行").Text = "2"
            Click(form, "GroupBox1", "Button4")
            ' After row 2 was set, this second "x" is expected to leave row 2's choice in place,
            ' as the later focus check shows.
            Find(Of Control)(form, "GroupBox1", "TXT_アクティブ行").Text = "x"
            Click(form, "GroupBox1", "Button4")

            Dim before = Find(Of Control)(form, "Panel1", "Button1")
            Enter(before)
            ' This tabs forward from Button1 with wrapping into the rows, as the Tab key would.
            ' Focused then follows ActiveControl down to the innermost control.
            form.SelectNextControl(before, True, True, True, True)
            Application.DoEvents()

            Assert.Same(Find(Of Control)(form, "UcMultirowTest1", "2", "MelravexNumber1"), Focused(form))

            ' Focus entering the rows lands in row 0 first; the cell set there still gets it.
            Find(Of Control)(form, "GroupBox1", "TXT_アクティブ行").Text = "0"
            Click(form, "GroupBox1", "Button4")
            Enter(before)
            ' Row 0 is the first row that tabbing reaches, so its chosen cell is where focus is
            ' expected to end.
            form.SelectNextControl(before, True, True, True, True)
            Application.DoEvents()

            Assert.Same(Find(Of Control)(form, "UcMultirowTest1", "0", "MelravexNumber1"), Focused(form))
        End Using
    End Sub

    <Fact>
    Public Sub ClickingACellShowsItsRowAndName()
        Using form = OpenForm1()
            ' Raise invokes the protected OnClick through reflection, so Click fires as it would
            ' on a real mouse click, and the cell's row and name appear in TextBox7.
            Raise(Find(Of Control)(form, "UcMultirowTest1", "2", "MelravexCombo1"), "OnClick", EventArgs.Empty)

            Assert.Equal("行：2" & vbLf & "セル：MelravexCombo1" & vbLf, Find(Of Control)(form, "Panel2", "TextBox7").Text.Replace(vbCr, ""))
        End Using
    End Sub

    ''' <summary>
    ''' Only row 0's combo is bound when the form loads. Its third item has display "さしすせそ" and
    ''' value "003".
    ''' </summary>
    <Fact>
    Public Sub LoadingBindsTheFirstRowsComboAndNumbersTheRowHeaders()
        Using form = OpenForm1()
            Dim combo = Find(Of ComboBox)(form, "UcMultirowTest1", "0", "MelravexCombo1")
            combo.SelectedIndex = 2
            Assert.Equal("さしすせそ", combo.Text)
            Assert.Equal("003", combo.SelectedValue)
            Assert.Empty(Find(Of ComboBox)(form, "UcMultirowTest1", "1", "MelravexCombo1").Items)

            Dim headers = From row As Control In Find(Of Control)(form, "UcMultirowTest1", "PNL_Row").Controls
                          Select Find(Of Control)(row, "LBL_RowHeader").Text
            ' Row headers count from 1 while row names count from 0, so rows "0" to "2" show "1"
            ' to "3".
            Assert.Equal({"1", "2", "3"}, headers)
        End Using
    End Sub

    <Fact>
    Public Sub Form2ShowsTheFunctionKeyClicked()
        Using form = OpenForm1()
            Dim shown As String = Nothing
            ' The callback is queued before the click, so the message loop runs it while UcButton1
            ' is handled. It finds Form2 by name, clicks F05, reads Label1 and closes the form so
            ' that Click can return.
            form.BeginInvoke(New MethodInvoker(
                Sub()
                    Dim form2 = Application.OpenForms("Form2")
                    Find(Of Button)(form2, "UcFunctionKey1", "F05").PerformClick()
                    shown = Find(Of Label)(form2, "Label1").Text
                    form2.Close()
                End Sub))

            Click(form, "UcButton1")

            ' Form2 copies the key code it receives straight into Label1, so F05 shows as "F05".
            Assert.Equal("F05", shown)
        End Using
    End Sub

    <Fact>
    Public Sub EnterAndDownMoveForwardUpMovesBack()
        Using form = OpenForm1()
            Dim text = Find(Of Control)(form, "Panel1", "UcTextBox1")
            Enter(text)

            ' Press calls the protected OnKeyDown through reflection. Enter and Down move to the
            ' next input and Up moves back.
            Press(text, Keys.Enter)
            Assert.Same(Find(Of Control)(form, "Panel1", "UcNumber1"), Focused(form))
            Press(Focused(form), Keys.Down)
            Assert.Same(Find(Of Control)(form, "Panel1", "UcDate1"), Focused(form))
            Press(Focused(form), Keys.Up)
            Assert.Same(Find(Of Control)(form, "Panel1", "UcNumber1"), Focused(form))
        End Using
    End Sub

    <Fact>
    Public Sub NumberBoxTakesOnlyPermittedCharactersAndFormatsOnLeaving()
        Using form = OpenForm1()
            Dim number = Find(Of UcNumber)(form, "Panel1", "UcNumber1")
            Enter(number)

            ' Type sends each character as a WM_CHAR message (&H102). The "a" and the second "."
            ' are refused, which leaves "12.5".
            Type(number, "1a2.5.")
            Assert.Equal("12.5", number.Text)

            Enter(Find(Of Control)(form, "Panel1", "UcDate1"))
            ' Leaving the box formats the number with two decimals.
            Assert.Equal("12.50", number.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CtrlVPastesOnlyPermittedCharactersIntoANumberBox()
        Using form = OpenForm1()
            Dim number = Find(Of UcNumber)(form, "Panel1", "UcNumber1")
            Enter(number)
            Clipboard.SetText("x$9,8")

            ' ProcessCmdKey is called with Ctrl+V. The test expects only the digits of "x$9,8" to
            ' be pasted, so the comma is dropped too and "98" remains.
            Raise(number, "ProcessCmdKey", New Message(), Keys.Control Or Keys.V)

            Assert.Equal("98", number.Text)
        End Using
    End Sub

End Class
