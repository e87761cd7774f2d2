Imports System.Reflection

Public Class MainWindowTests

    <Fact>
    Sub ShowsTextSizeForUnitScaleAndHeight()
        Using form As Form1 = ShowForm()
            ' Choosing the second unit divides the shown size by ten, from 250 to 25.
            Assert.Equal("TEXTSIZE = 250", form.Label2.Text)
            form.RadioButton2.Checked = True
            Assert.Equal("TEXTSIZE = 25", form.Label2.Text)
            form.ComboBox1.Text = ""
            Assert.Equal("TEXTSIZE = 0", form.Label2.Text)
        End Using
    End Sub

    ''' <summary>
    ''' OnKeyPress is protected, so it is called by reflection, which runs the form's KeyPress
    ''' handlers as a keystroke would. The KeyChar they leave is returned, and ChrW(0) means the key
    ''' was dropped.
    ''' </summary>
    Private Function Typed(box As ComboBox, key As Char) As Char
        Dim e As New KeyPressEventArgs(key)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e})
        Return e.KeyChar
    End Function

    <Fact>
    Sub BoxesTakeDigitsAndOneDecimalPoint()
        Using form As Form1 = ShowForm()
            For Each box As ComboBox In {form.ComboBox1, form.ComboBox2}
                box.Text = "2"
                ' A digit passes unchanged, a comma becomes a decimal point, and a letter is
                ' dropped.
                Assert.Equal("5"c, Typed(box, "5"c))
                Assert.Equal("."c, Typed(box, ","c))
                Assert.Equal(ChrW(0), Typed(box, "a"c))
                box.Text = "2."
                ' Once the text holds a point, a second one is dropped, but digits still pass.
                Assert.Equal(ChrW(0), Typed(box, "."c))
                Assert.Equal("5"c, Typed(box, "5"c))
                ' Backspace must pass so entries can be edited.
                Assert.Equal(ChrW(8), Typed(box, ChrW(8)))
            Next
        End Using
    End Sub

    <Fact>
    Sub MinimizeWindowMinimizes()
        Using form As Form1 = ShowForm()
            form.ToolStripMenuItem_1_Fenster.PerformClick()
            ' The window manager reports the new state a moment later.
            For i As Integer = 1 To 40
                ' DoEvents lets the state change arrive. The loop waits at most 40 × 50 ms, about
                ' two seconds.
                Application.DoEvents()
                If form.WindowState = FormWindowState.Minimized Then Exit For
                Threading.Thread.Sleep(50)
            Next
            Assert.Equal(FormWindowState.Minimized, form.WindowState)
        End Using
    End Sub

    <Fact>
    Sub InfoShowsNameVersionAndCopyright()
        ' The expected text comes from the same file version data the program shows, and only
        ' major.minor.build is compared.
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(GetType(Form1).Assembly.Location)
        Using form As Form1 = ShowForm()
            Dim text As String = Answer(Sub() form.ToolStripMenuItem_2_Info.PerformClick())
            Assert.StartsWith(Form1.ProgName & " " & info.ProductMajorPart & "." & info.ProductMinorPart & "." & info.ProductBuildPart, text)
            Assert.Contains("Copyright ©", text)
            Assert.Contains(info.LegalCopyright, text)
        End Using
    End Sub

    <Fact>
    Sub SettingsComeBackInTheNextWindow()
        Using form As Form1 = ShowForm()
            form.RadioButton2.Checked = True
            form.ComboBox1.Text = "50"
            form.Close()
        End Using
        ' Save then Reload makes the next window read the values back from the saved user
        ' configuration rather than from memory.
        iXText.My.MySettings.Default.Save()
        iXText.My.MySettings.Default.Reload()
        ' ShowForm is not used here because it deletes the saved configuration.
        Using form As New Form1
            form.Show()
            Assert.True(form.RadioButton2.Checked)
            Assert.Equal("50", form.ComboBox1.Text)
            ' ComboBox2 was never changed, so it keeps its first-start value. With 50 and the
            ' second unit, the result is 12.5.
            Assert.Equal("2.5", form.ComboBox2.Text)
            Assert.Equal("TEXTSIZE = 12.5", form.Label2.Text)
        End Using
    End Sub

End Class
