''' <summary>The CAD jobs, each on a fresh copy of the stand-in AutoCAD's sample drawing.</summary>
Public Class AutoCADTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own instance of this class, so the sample is read afresh and every test
    ''' works on its own randomly named copy in the temporary folder.
    ''' </summary>
    Private ReadOnly Sample As String = File.ReadAllText("sample.dxf")
    Private ReadOnly Drawing As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".dxf")

    ''' <summary>
    ''' ACAD_DRAWING is what both GetObject and ActiveDocument read, and ACAD_VERSION is cleared
    ''' because another test sets it.
    ''' </summary>
    Public Sub New()
        File.WriteAllText(Drawing, Sample)
        Environment.SetEnvironmentVariable("ACAD_DRAWING", Drawing)
        Environment.SetEnvironmentVariable("ACAD_VERSION", Nothing)
    End Sub

    ''' <summary>
    ''' Clearing ACAD_DRAWING makes GetObject throw again, as when AutoCAD is not running.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Drawing)
        Environment.SetEnvironmentVariable("ACAD_DRAWING", Nothing)
    End Sub

    ''' <summary>The sample with its heights (the header's $TEXTSIZE, then one per text) replaced.</summary>
    Private Function SampleWith(ParamArray heights As String()) As String
        ' The sample must hold exactly one 2.5 height group per height given; four heights split
        ' it into five parts, and the assertion fails on any other count.
        Dim parts As String() = Split(Sample, " 40" & vbLf & "2.5" & vbLf)
        Assert.Equal(heights.Length + 1, parts.Length)
        Dim text As String = parts(0)
        For i As Integer = 0 To heights.Length - 1
            text &= " 40" & vbLf & heights(i) & vbLf & parts(i + 1)
        Next
        Return text
    End Function

    <Fact>
    Sub ChangeTextSizeSetsUnlockedTexts()
        Using form As Form1 = ShowForm()
            Dim text As String = Answer(Sub() form.Button1.PerformClick())
            Assert.Equal("Texts selected: 3" & vbCrLf & "Texts changed: 2" & vbCrLf & vbCrLf & "Texts on locked layers: 1", text)
        End Using
        ' The second and third heights become 250, while the header's $TEXTSIZE and the text on
        ' the locked layer stay at 2.5.
        Assert.Equal(SampleWith("2.5", "250", "250", "2.5"), File.ReadAllText(Drawing))
    End Sub

    <Fact>
    Sub SetTextSizeWritesTheVariable()
        Using form As Form1 = ShowForm()
            Assert.Equal("TEXTSIZE set to 250", Answer(Sub() form.Button2.PerformClick()))
        End Using
        ' Only the header's $TEXTSIZE changes; every text keeps 2.5.
        Assert.Equal(SampleWith("250", "2.5", "2.5", "2.5"), File.ReadAllText(Drawing))
    End Sub

    <Fact>
    Sub ZeroHeightIsRefused()
        Using form As Form1 = ShowForm()
            ' An empty box counts as a height of zero, as Label2's "TEXTSIZE = 0" shows.
            form.ComboBox1.Text = ""
            For Each button As Button In {form.Button1, form.Button2}
                Assert.Equal("The text height must not be zero!", Answer(Sub() button.PerformClick()))
            Next
        End Using
        ' Neither refused click may write the drawing.
        Assert.Equal(Sample, File.ReadAllText(Drawing))
    End Sub

    <Fact>
    Sub MissingAutoCADOrDrawingIsReported()
        Using form As Form1 = ShowForm()
            ' With the variable set, GetObject succeeds, but ActiveDocument throws because the
            ' file is missing.
            Environment.SetEnvironmentVariable("ACAD_DRAWING", Drawing & ".missing")
            Assert.Equal("No drawing found!", Answer(Sub() form.Button2.PerformClick()))
            ' Unset, GetObject itself throws.
            Environment.SetEnvironmentVariable("ACAD_DRAWING", Nothing)
            Assert.StartsWith("AutoCAD R18 not found!", Answer(Sub() form.Button1.PerformClick()))
        End Using
    End Sub

    <Fact>
    Sub StatusBarShowsReleaseAndDrawing()
        Using form As Form1 = ShowForm()
            Dim text As String = Answer(Sub() form.ToolStripStatusLabel1.PerformClick())
            ' The default release "18.0s (LMS Tech)" is shown as "AutoCAD 2010 (R18.0)".
            Assert.Equal("AutoCAD 2010 (R18.0)" & vbCrLf & vbCrLf & "Current drawing:" & vbCrLf & Path.GetDirectoryName(Drawing) & "\" & Path.GetFileName(Drawing), text)
            ' This release is checked only by its prefix.
            Environment.SetEnvironmentVariable("ACAD_VERSION", "19.1s (LMS Tech)")
            Assert.StartsWith("AutoCAD R19.1" & vbCrLf, Answer(Sub() form.ToolStripStatusLabel1.PerformClick()))
        End Using
    End Sub

End Class
