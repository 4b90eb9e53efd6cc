Imports UserControls

''' <summary>
''' The rules that the jobs rest on: totals, row renaming, focus movement and input rules.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' cell() looks the row up by name each time, so after a rename it reaches the row now holding
    ''' that name.
    ''' </summary>
    <Fact>
    Public Sub TotalsSkipEmptyAndNonNumericCellsAndFollowInsertedAndDeletedRows()
        Using form = OpenForm1()
            Dim cell = Function(row As String) Find(Of Control)(form, "UcMultirowTest1", row, "MelravexNumber1")
            Dim footer = Find(Of Control)(form, "UcMultirowTest1", "TXT_数値合計F")
            cell("0").Text = "10"
            cell("1").Text = "abc"
            cell("2").Text = ""
            ' Row 1 ("abc") and row 2 (empty) are skipped, so the total is just 10.
            Assert.Equal("10.00", footer.Text)

            Find(Of Control)(form, "GroupBox2", "TXT_指定行").Text = "1"
            Click(form, "GroupBox2", "Button5")
            cell("1").Text = "5"
            cell("3").Text = "2"
            ' After inserting at 1, the rows hold 10, 5, "abc" and 2, because the old empty row 2
            ' is now row 3. That gives 10 + 5 + 2 = 17.
            Assert.Equal("17.00", footer.Text)

            Find(Of Control)(form, "GroupBox2", "TXT_指定行").Text = "0"
            Click(form, "GroupBox2", "Button6")
            cell("0").Text = "1"
            ' Deleting row 0 drops the 10 and renames the rest down. Setting the new row 0 to 1
            ' gives 1 + "abc" + 2 = 3.
            Assert.Equal("3.00", footer.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Index 3 equals the row count, so the new row is appended as "3" and the first three rows
    ''' stay the same objects in the same order.
    ''' </summary>
    <Fact>
    Public Sub InsertRowAtTheRowCountAppendsWithoutRenaming()
        Using form = OpenForm1()
            Dim rows = Find(Of Control)(form, "UcMultirowTest1", "PNL_Row")
            Dim former = rows.Controls.Cast(Of Control)().ToArray()
            Find(Of Control)(form, "GroupBox2", "TXT_指定行").Text = "3"

            Click(form, "GroupBox2", "Button5")

            Assert.Equal({"0", "1", "2", "3"}, From row As Control In rows.Controls Select row.Name)
            Assert.Equal(former, rows.Controls.Cast(Of Control)().Take(3))
        End Using
    End Sub

    <Fact>
    Public Sub CellsGoBackAcrossARowsStartSkippingTheRowAndItsPanel()
        Using form = OpenForm1()
            Dim row = Function(name As String) Find(Of Control)(form, "UcMultirowTest1", name)

            Enter(Find(Of Control)(row("1"), "MelravexTextBox1"))
            Press(Find(Of Control)(row("1"), "MelravexTextBox1"), Keys.Up)
            ' From row 1's first cell, Up only needs to land somewhere inside row 0, so Contains
            ' is used rather than a fixed cell.
            Assert.True(row("0").Contains(Focused(form)))

            Enter(Find(Of Control)(row("0"), "MelravexTextBox1"))
            Press(Find(Of Control)(row("0"), "MelravexTextBox1"), Keys.Up)
            ' From row 0's first cell, focus is expected to pass over the row and its panel and
            ' reach the last input before the rows.
            Assert.Same(Find(Of Control)(form, "Panel1", "TXT_設定行"), Focused(form))
        End Using
    End Sub

    ''' <summary>
    ''' Up on a MelravexRadioButton goes back from its container, not from the radio itself. Focus
    ''' is therefore expected on MelravexButton1 rather than on the other radio in the group.
    ''' </summary>
    <Fact>
    Public Sub ARadioCellGoesBackFromItsContainer()
        Using form = OpenForm1()
            Dim row = Find(Of Control)(form, "UcMultirowTest1", "1")
            Dim radio = Find(Of Control)(row, "MelravexRadioButton2")
            Enter(radio)

            Press(radio, Keys.Up)

            Assert.Same(Find(Of Control)(row, "MelravexButton1"), Focused(form))
        End Using
    End Sub

    <Fact>
    Public Sub SpaceClicksAButton()
        Using form = OpenForm1()
            Dim button = Find(Of Control)(form, "UcMultirowTest1", "1", "MelravexButton1")
            Enter(button)

            ' A button clicks on Space key down followed by key up, so both are raised. The
            ' forwarded click then shows the cell in TextBox7.
            Press(button, Keys.Space)
            Raise(button, "OnKeyUp", New KeyEventArgs(Keys.Space))

            Assert.Equal("行：1" & vbLf & "セル：MelravexButton1" & vbLf, Find(Of Control)(form, "Panel2", "TextBox7").Text.Replace(vbCr, ""))
        End Using
    End Sub

    ''' <summary>
    ''' Both results are five characters long, which fits a length limit of five. Carriage returns
    ''' are removed first, so "ab", Lf, "cd" fits more of "cdef" than "ab", CrLf, "c" does.
    ''' </summary>
    <Fact>
    Public Sub TextBoxStripsCarriageReturnsUnlessAllowedAndCutsAtMaxLength()
        Using form = OpenForm1()
            Dim text = Find(Of UcTextBox)(form, "Panel1", "UcTextBox1")

            text.Text = "ab" & vbCrLf & "cdef"
            Assert.Equal("ab" & vbLf & "cd", text.Text)

            text.AllowNewlineCharacter = True
            text.Text = "ab" & vbCrLf & "cdef"
            Assert.Equal("ab" & vbCrLf & "c", text.Text)

            ' Setting Nothing is expected to give an empty string, not Nothing.
            text.Text = Nothing
            Assert.Equal("", text.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EnteringATextBoxComboOrMaskedBoxSelectsAll()
        Using form = OpenForm1()
            Dim text = Find(Of TextBox)(form, "Panel1", "UcTextBox1")
            text.Text = "abc"
            Dim combo = Find(Of ComboBox)(form, "UcMultirowTest1", "0", "MelravexCombo1")
            combo.SelectedIndex = 0
            Dim post = Find(Of MaskedTextBox)(form, "Panel1", "UcPost1")
            post.Text = "1234567"

            Enter(post)
            ' The mask shows "1234567" as "123-4567", so all 8 displayed characters are selected.
            Assert.Equal(8, post.SelectionLength)
            Enter(combo)
            Assert.Equal(combo.Text.Length, combo.SelectionLength)
            Enter(text)
            Assert.Equal(3, text.SelectionLength)
        End Using
    End Sub

    <Fact>
    Public Sub NumberBoxClearsNonNumericTextOnLeavingAndKeepsFocus()
        Using form = OpenForm1()
            Dim number = Find(Of UcNumber)(form, "Panel1", "UcNumber1")
            Enter(number)
            ' "1-2" is not a number.
            Type(number, "1-2")

            Enter(Find(Of Control)(form, "Panel1", "UcDate1"))

            Assert.Equal("", number.Text)
            ' Besides clearing the text, leaving is refused, so focus stays on the number box.
            Assert.Same(number, Focused(form))
        End Using
    End Sub

    <Fact>
    Public Sub DateBoxBlanksANonDateOnLeaving()
        Using form = OpenForm1()
            Dim [date] = Find(Of UcDate)(form, "Panel1", "UcDate1")
            Dim post = Find(Of Control)(form, "Panel1", "UcPost1")

            Enter([date])
            [date].Text = "261215"
            Enter(post)
            Assert.Equal("26/12/15", [date].Text)

            Enter([date])
            [date].Text = "991399"
            Enter(post)
            ' The middle pair 13 is not a valid month, so the date is blanked and only the mask's
            ' separators remain.
            Assert.Equal("  /  /", [date].Text)
        End Using
    End Sub

End Class
