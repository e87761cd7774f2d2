' Runs a small Windows Forms tool that connects to a running AutoCAD instance over COM and sets
' text height, either as the drawing's TEXTSIZE variable or on TEXT and MTEXT objects the user
' picks. The height comes from two combo box values and a unit radio button through txtSize, which
' the label, both buttons and the change loop all read. Each button first calls CAD_Connect, which
' fills the shared AcadApp and ThisDrawing fields, then COMMAND_Connect to probe that AutoCAD is
' idle. The unit choice is kept in My.Settings between runs, and the help menu offers help,
' homepage, support mail, an online version check and an info box.
Option Explicit On

Imports AutoCAD = Autodesk.AutoCAD.Interop
Imports AutomationCOM = Autodesk.AutoCAD.Interop.Common
Imports System.IO

Public Class Form1

    Public Const ProgName As String = "iXText"

    ''' <summary>
    ''' Built from the assembly's product version as major.minor, used for the window title; Version
    ''' below appends the build part and is what the update check compares and the support mails
    ''' carry.
    ''' </summary>
    Dim VersionShort As String = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductMajorPart & "." & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductMinorPart
    Dim Version As String = VersionShort & "." & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductBuildPart
    ''' <summary>
    ''' Filled by isCurrentVersion with the first line of the downloaded version file, so the update
    ''' message can show it after the check returns.
    ''' </summary>
    Dim sVersion As String

    ''' <summary>
    ''' Shared COM handles set by CAD_Connect; every AutoCAD call in the form goes through these, so
    ''' they are only valid after a successful connect.
    ''' </summary>
    Public AcadApp As AutoCAD.AcadApplication
    Public ThisDrawing As AutoCAD.AcadDocument

#Region "Allgemeine Programmeinstellungen"

    ''' <summary>
    ''' Registered in Form1_Load for unhandled UI-thread exceptions: shows the error text, then
    ''' opens the default mail client with a prefilled support message carrying the version, the
    ''' error and the OS string.
    ''' </summary>
    Private Sub GeneralErrorHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

        Dim sMsg As String
        sMsg = My.Resources.strUNEXPECTEDERROR & ": " & vbCrLf & e.Exception.Message
        MsgBox(sMsg & vbCrLf & vbCrLf & _
               My.Resources.strCONTACTSUPPORT & "!", MsgBoxStyle.Critical, Me.Text)
        'Ausgabe in Standardbrowser mit Mail-Funktion
        System.Diagnostics.Process.Start("mailto:info@softhouse.example?subject=" & My.Resources.strSUPPORTREQUEST & " iXText " & Version & "&body=" & sMsg & "%0D%0A" & Environment.OSVersion.ToString & ", AutoCAD R18")

    End Sub

    ''' <summary>
    ''' Keeps the form hidden while captions are localised and settings loaded, so the user never
    ''' sees the unlabelled controls.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Declare Custom Handler:
        AddHandler Application.ThreadException, AddressOf Me.GeneralErrorHandler

        ' A negative X or Y means the saved or default position is partly off screen, so the form
        ' is moved to the top-left corner.
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New Point(0, 0)
        End If
        Me.Visible = False

        ProgressBar1.Visible = False

        'FORM - Überschriften
        Me.Text = "iXText " & VersionShort
        ToolStripStatusLabel1.Text = "AutoCAD R18"


        'MENÜ
        menu_1_Programm.Text = "&" & My.Resources.strPROGRAM
        ToolStripMenuItem_1_Fenster.Text = "&" & My.Resources.strMINIMIZEWINDOW
        ToolStripMenuItem_1_Ende.Text = "&" & My.Resources.strEXIT

        menu_2_Hilfe.Text = "&" & My.Resources.strQUESTIONMARK
        ToolStripMenuItem_2_Hilfe.Text = "&" & My.Resources.strHELP
        ToolStripMenuItem_2_Homepage.Text = "&" & My.Resources.strHOMEPAGE
        ToolStripMenuItem_2_Support.Text = "&" & My.Resources.strSUPPORT
        ToolStripMenuItem_2_Update.Text = "&" & My.Resources.strUPDATE & " ..."
        ToolStripMenuItem_2_Info.Text = "&" & My.Resources.strINFO


        'STEUERELEMENTE
        GroupBox1.Text = My.Resources.strUNIT & ":"
        GroupBox2.Text = My.Resources.strSCALE & ":"
        GroupBox3.Text = My.Resources.strTEXTHEIGHT & ":"

        RadioButton1.Text = My.Resources.strMM
        RadioButton2.Text = My.Resources.strCM
        RadioButton3.Text = My.Resources.strM

        'Label3.Text anpassen
        Label3.Text = My.Resources.strMM

        Button1.Text = My.Resources.strCHANGETEXTSIZE
        Button2.Text = My.Resources.strCHANGETEXTSIZEVARIABLE

        ' LoadSettings must run before ShowVariable so the label is computed with the restored
        ' unit; checking a radio button also raises CheckedChanged, which calls ShowVariable
        ' again.
        LoadSettings()
        ShowVariable()

        Me.Visible = True

    End Sub

    Private Sub LoadSettings()

        ' Setting 1 selects mm, 2 selects cm, and any other value, including an unset one, falls
        ' back to m.
        Select Case My.Settings.Zeichnungseinheit
            Case 1
                RadioButton1.Checked = True
            Case 2
                RadioButton2.Checked = True
            Case Else
                RadioButton3.Checked = True
        End Select

    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        SaveSettings()

    End Sub

    ''' <summary>
    ''' Writes the unit code back in the same 1/2/3 coding LoadSettings reads; only one radio button
    ''' can be checked, so at most one assignment takes effect.
    ''' </summary>
    Private Sub SaveSettings()

        If RadioButton1.Checked = True Then My.Settings.Zeichnungseinheit = 1
        If RadioButton2.Checked = True Then My.Settings.Zeichnungseinheit = 2
        If RadioButton3.Checked = True Then My.Settings.Zeichnungseinheit = 3

    End Sub

    ''' <summary>
    ''' One handler serves every menu item; the clicked item is identified by reference and each If
    ''' block handles one item.
    ''' </summary>
    Private Sub MenuItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_1_Fenster.Click, ToolStripMenuItem_1_Ende.Click, ToolStripMenuItem_2_Hilfe.Click, ToolStripMenuItem_2_Homepage.Click, ToolStripMenuItem_2_Support.Click, ToolStripMenuItem_2_Update.Click, ToolStripMenuItem_2_Info.Click

        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        If item Is ToolStripMenuItem_1_Fenster Then
            Me.WindowState = FormWindowState.Minimized
        End If
        If item Is ToolStripMenuItem_1_Ende Then Application.Exit()

#Region "Hilfe-Menü"

        If item Is ToolStripMenuItem_2_Hilfe Then
            Dim pathhelp As String
            ' German UI cultures get the German help file and homepage, every other culture the
            ' English ones.
            If Globalization.CultureInfo.CurrentUICulture.Name.StartsWith("de-") = True Then
                pathhelp = ProgName & ".de.chm"
            Else
                pathhelp = ProgName & ".en.chm"
            End If
            Dim path As String = My.Application.Info.DirectoryPath
            ' Cuts the last folder off the application directory, so the help file is looked for
            ' one level up, e.g. C:\Prog\bin gives C:\Prog\iXText.de.chm.
            path = path.Remove(path.LastIndexOf("\"), path.Length - path.LastIndexOf("\"))
            pathhelp = path & "\" & pathhelp
            Try
                Process.Start(pathhelp)
            Catch
                MsgBox(My.Resources.strFILENOTFOUND & ": '" & pathhelp & "'!", MsgBoxStyle.Exclamation, Me.Text)
            End Try
        End If

        If item Is ToolStripMenuItem_2_Homepage Then
            If Globalization.CultureInfo.CurrentUICulture.Name.StartsWith("de-") = True Then
                Process.Start("http://www." & LCase(ProgName) & ".softhouse.example")
            Else
                Process.Start("http://www." & LCase(ProgName) & ".en.softhouse.example")
            End If
        End If

        If item Is ToolStripMenuItem_2_Support Then
            'Ausgabe in Standardbrowser mit Mail-Funktion
            Process.Start("mailto:info@softhouse.example?subject=" & My.Resources.strSUPPORTREQUEST & " iXText " & Version & "&body=" & Environment.OSVersion.ToString & ", AutoCAD R18")
        End If

        ' isCurrentVersion returns 1 when no newer version exists, 2 when the check failed, and 0
        ' when the online version is newer, which leads to the offer to open the homepage.
        If item Is ToolStripMenuItem_2_Update Then
            Dim retVal As Integer
            retVal = isCurrentVersion()
            If retVal = 1 Then
                MsgBox(My.Resources.strUPDATEOK & "!", MsgBoxStyle.Information, Me.Text)
            Else
                If retVal = 2 Then
                    MsgBox(My.Resources.strUPDATEFAILED & "!", MsgBoxStyle.Exclamation, Me.Text)
                Else
                    Dim frage As Object
                    frage = MsgBox(ProgName & " " & Version & vbCrLf & vbCrLf & My.Resources.strNEWVERSION & "!" & vbCrLf & vbCrLf & "Version: " & sVersion & vbCrLf & vbCrLf & My.Resources.strOPENHOMEPAGE & "?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, Me.Text)
                    Select Case frage
                        Case MsgBoxResult.Ok
                            If Globalization.CultureInfo.CurrentUICulture.Name.StartsWith("de-") = True Then
                                Process.Start("http://www." & LCase(ProgName) & ".softhouse.example")
                            Else
                                Process.Start("http://www." & LCase(ProgName) & ".en.softhouse.example")
                            End If
                        Case MsgBoxResult.Cancel
                    End Select
                End If
            End If
        End If

        If item Is ToolStripMenuItem_2_Info Then
            MsgBox(ProgName & " " & Version & vbCrLf & My.Resources.strFOR & " AutoCAD R18 (Version 2010, 2011, 2012)" & vbCrLf & vbCrLf & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright & " sw-mm" & vbCrLf & "Softwareentwicklung Max Mustermann" & vbCrLf & vbCrLf & ProgName & " " & My.Resources.strFREEWARE, MsgBoxStyle.Information, Me.Text)
        End If

#End Region

    End Sub

#End Region

#Region "spezielle Programmeinstellungen"

    ''' <summary>
    ''' Clicking the status label connects to AutoCAD and shows its name, release year and the
    ''' active drawing's full path.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click

        If CAD_Connect() = False Then Exit Sub

        Dim sVersion, sNumVer, sYear As String
        ' The first four characters of the AutoCAD version string select the release year, e.g. a
        ' version starting with "18.1" shows 2011; any unlisted prefix leaves sYear empty and only
        ' the R number is shown.
        sVersion = Mid(AcadApp.Version, 1, 4)
        sYear = ""
        Select Case sVersion
            Case "16.0"
                sYear = "2004"
            Case "16.1"
                sYear = "2005"
            Case "16.2"
                sYear = "2006"
            Case "17.0"
                sYear = "2007"
            Case "17.1"
                sYear = "2008"
            Case "17.2"
                sYear = "2009"
            Case "18.0"
                sYear = "2010"
            Case "18.1"
                sYear = "2011"
            Case "18.2"
                sYear = "2012"
        End Select

        If sYear <> "" Then
            sNumVer = AcadApp.Name & " " & sYear & " (R" & sVersion & ")" & vbCrLf & vbCrLf & My.Resources.strCURRENTDRAWING & ":" & vbCrLf & ThisDrawing.Path & "\" & ThisDrawing.Name
            MsgBox(sNumVer, MsgBoxStyle.Information, Me.Text)
        Else
            sNumVer = AcadApp.Name & " R" & sVersion & vbCrLf & vbCrLf & My.Resources.strCURRENTDRAWING & ":" & vbCrLf & ThisDrawing.Path & "\" & ThisDrawing.Name
            MsgBox(sNumVer, MsgBoxStyle.Information, Me.Text)
        End If

    End Sub

    ''' <summary>
    ''' Downloads the version file into My Documents, reads its first line, deletes the file, and
    ''' compares it with the running version as integers.
    ''' </summary>
    Function isCurrentVersion() As Integer

        Try
            Dim myStream As StreamReader
            Dim sFile As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & ProgName & ".update.ver"

            My.Computer.Network.DownloadFile("http://www.softhouse.example/downloads/" & LCase(ProgName) & "/" & LCase(ProgName) & ".version", sFile)

            myStream = New StreamReader(sFile)
            sVersion = myStream.ReadLine() 'Version
            myStream.Close()

            'Datei löschen
            File.Delete(sFile)

            Dim arrOnlineVersion, arrCurrentVersion As Object
            Dim onlineVersion, currentVersion As Integer

            'Aufbereitung für onlineVersion
            arrOnlineVersion = Split(sVersion, ".")
            ' Each part after the first is padded to two digits before the parts are joined, e.g.
            ' "1.2.15" becomes "1"+"02"+"15" = 10215 and "1.3.4" becomes 10304, so numeric order
            ' matches version order while minor and build stay below 100.
            For i As Integer = 1 To UBound(arrOnlineVersion)
                If arrOnlineVersion(i).ToString.Length = 1 Then arrOnlineVersion(i) = "0" & arrOnlineVersion(i)
            Next
            ' Only the first three parts are used; a line with fewer than three parts throws and
            ' the Catch returns 2.
            onlineVersion = CInt(arrOnlineVersion(0) & arrOnlineVersion(1) & arrOnlineVersion(2))

            'Aufbereitung für currentVersion
            arrCurrentVersion = Split(Version, ".")
            For i As Integer = 1 To UBound(arrCurrentVersion)
                If arrCurrentVersion(i).ToString.Length = 1 Then arrCurrentVersion(i) = "0" & arrCurrentVersion(i)
            Next
            currentVersion = CInt(arrCurrentVersion(0) & arrCurrentVersion(1) & arrCurrentVersion(2))

            If onlineVersion <= currentVersion Then
                isCurrentVersion = 1
            Else
                isCurrentVersion = 0
            End If

            ' An empty line or one longer than ten characters is treated as a failed check,
            ' overriding the comparison result.
            If Len(sVersion) > 10 Or Len(sVersion) = 0 Then
                isCurrentVersion = 2
            End If

        Catch
            isCurrentVersion = 2
        End Try

    End Function

    Function CAD_Connect() As Boolean

        Try
            ' GetObject with no path attaches to an already running AutoCAD and never starts one;
            ' failure means none is running.
            AcadApp = CType(GetObject(, "AutoCAD.Application"), AutoCAD.AcadApplication)
            AcadApp.Visible = True
        Catch
            MsgBox("AutoCAD R18 " & My.Resources.strNOTFOUND & "!" & vbCrLf & vbCrLf & My.Resources.strPLEASELAUNCH & " AutoCAD R18 (Version 2010, 2011, 2012)" & vbCrLf & My.Resources.strANDTRYAGAIN & "!", MsgBoxStyle.Critical, Me.Text)
            Return False
        End Try

        Try
            ' Reading ActiveDocument throws when no drawing is open, so the caller stops before
            ' any drawing call.
            ThisDrawing = AcadApp.ActiveDocument
        Catch
            MsgBox(My.Resources.strNODRAWINGFOUND & "!", MsgBoxStyle.Critical, Me.Text)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Sending an empty command string is used as a probe: it throws while AutoCAD is busy with a
    ''' command, and the buttons stop rather than interfere.
    ''' </summary>
    Function COMMAND_Connect() As Boolean

        Try
            ThisDrawing.SendCommand("")
        Catch
            MsgBox(My.Resources.strACTIVECOMMAND & "!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Deletes every selection set of the drawing, walking backwards so deleting does not shift the
    ''' indices still to be visited; any error ends the loop silently.
    ''' </summary>
    Private Sub CAD_ClearSelSets()

        Try
            Dim i As Integer
            For i = ThisDrawing.SelectionSets.Count - 1 To 0 Step -1
                ThisDrawing.SelectionSets.Item(i).Delete()
            Next
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Filters typing in both combo boxes to a decimal number: digits, backspace and one separator,
    ''' with a comma typed being turned into a dot so InvariantCulture parsing in txtSize accepts
    ''' it.
    ''' </summary>
    Private Sub ComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress, ComboBox2.KeyPress

        Dim box As ComboBox = CType(sender, ComboBox)

        'Falls schon '.' eingeben ist, kann kein weiteres '.' mehr eingegeben werden
        If InStr(box.Text, ".") > 0 Then
            ' Setting KeyChar to character 0 swallows the key, so a second separator or any letter
            ' is never inserted.
            If e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" And e.KeyChar <> "9" And e.KeyChar <> Convert.ToChar(Keys.Back) Then e.KeyChar = ChrW(0)
            'Ansonsten nur Zahlen eingabe zulassen
        Else
            If e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" And e.KeyChar <> "9" And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> Convert.ToChar(Keys.Back) Then e.KeyChar = ChrW(0)
            If e.KeyChar = "," Then e.KeyChar = "."
        End If

    End Sub

    Private Sub ComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged, ComboBox2.TextChanged

        ShowVariable()

    End Sub

    Private Sub Zeichnungseinheit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged

        ShowVariable()

    End Sub

    ''' <summary>
    ''' CStr formats with the current culture, so a comma decimal separator is replaced to show the
    ''' value as AutoCAD expects it, e.g. 12,5 becomes 12.5.
    ''' </summary>
    Private Sub ShowVariable()

        Label2.Text = "TEXTSIZE = " & Replace(CStr(txtSize()), ",", ".")

    End Sub

    ''' <summary>
    ''' Computes the height in drawing units as text height times scale divided by the unit factor
    ''' (mm 1, cm 10, m 1000), e.g. 2.5 and 50 with cm checked give 2.5 * 50 / 10 = 12.5.
    ''' </summary>
    Function txtSize() As Double

        Dim einheit As Double
        einheit = 0
        If RadioButton1.Checked = True Then einheit = 1
        If RadioButton2.Checked = True Then einheit = 10
        If RadioButton3.Checked = True Then einheit = 1000

        Try
            txtSize = (Double.Parse(ComboBox1.Text, Globalization.CultureInfo.InvariantCulture) * Double.Parse(ComboBox2.Text, Globalization.CultureInfo.InvariantCulture)) / einheit
        Catch
            ' Retry with Val, which reads only a leading number, so an empty box or pasted text
            ' without a number reads as 0, which both buttons then reject.
            txtSize = (Val("0" & ComboBox1.Text) * Val("0" & ComboBox2.Text)) / einheit
        End Try

    End Function

    ''' <summary>
    ''' Sets the drawing's TEXTSIZE system variable, the default height for new text, to the
    ''' computed value.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If CAD_Connect() = False Then Exit Sub

        If COMMAND_Connect() = False Then Exit Sub

        ' A zero height, from empty or non-numeric input, is refused before anything is sent to
        ' AutoCAD.
        If txtSize() = 0 Then
            MsgBox(My.Resources.strNOTZERO & "!", MsgBoxStyle.Exclamation, Me.Text)
        Else
            ThisDrawing.SetVariable("TEXTSIZE", txtSize())
            MsgBox(My.Resources.strTEXTSIZECHANGED & " " & Replace(CStr(txtSize()), ",", "."), MsgBoxStyle.Information, Me.Text)
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick objects in the drawing and sets the height of every TEXT and MTEXT object
    ''' on an unlocked layer, then reports the counts.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If CAD_Connect() = False Then Exit Sub

        If COMMAND_Connect() = False Then Exit Sub

        If txtSize() = 0 Then
            MsgBox(My.Resources.strNOTZERO & "!", MsgBoxStyle.Exclamation, Me.Text)
        Else
            Dim FiltType(3) As Short, FiltValue(3) As Object
            ' Selection filter codes: -4 holds the grouping operators and 0 the entity type, so
            ' the <OR ... OR> pair admits TEXT or MTEXT objects and nothing else.
            FiltType(0) = -4
            FiltValue(0) = "<OR"
            FiltType(1) = 0
            FiltValue(1) = "TEXT"
            FiltType(2) = 0
            FiltValue(2) = "MTEXT"
            FiltType(3) = -4
            FiltValue(3) = "OR>"

            Dim SSS As AutoCAD.AcadSelectionSet
            ' Existing selection sets are cleared first so the named set added next does not clash
            ' with one left over from an earlier run.
            CAD_ClearSelSets()
            SSS = ThisDrawing.SelectionSets.Add("FilterSelectionSet")
            ' The form is minimised during on-screen picking so it does not cover the drawing, and
            ' restored once SelectOnScreen returns.
            Me.WindowState = FormWindowState.Minimized
            SSS.SelectOnScreen(FiltType, FiltValue)
            Me.WindowState = FormWindowState.Normal
            Me.Refresh()

            ProgressBar1.Minimum = 0
            ' With nothing selected the maximum is kept at 1 so the bar still has a range.
            If SSS.Count > 0 Then ProgressBar1.Maximum = SSS.Count Else ProgressBar1.Maximum = 1
            ToolStripStatusLabel1.Visible = False
            ProgressBar1.Visible = True
            StatusStrip1.Refresh()

            ProgressBar1.Value = ProgressBar1.Minimum
            Me.Cursor = Cursors.WaitCursor
            Dim iTxtCount As Integer = 0

            Dim iLockCount As Integer = 0
            Dim iTxtIntCount As Integer = 0
            If SSS.Count > 0 Then
                Dim Entity As Object
                ' Entity is late bound as Object, so Height, Update and layer are resolved at run
                ' time; txtSize is read again for each object.
                For Each Entity In SSS
                    ProgressBar1.Value += 1
                    iTxtCount += 1
                    ' Objects on locked layers are counted and left unchanged.
                    If ThisDrawing.Layers.Item(Entity.layer).Lock = False Then
                        iTxtIntCount += 1
                        Entity.Height = txtSize()
                        Entity.Update()
                    Else
                        iLockCount += 1
                    End If
                    Entity = Nothing
                Next
            End If
            ' The set is deleted after use so the next run starts with no leftover selection set.
            SSS.Delete()
            Me.Cursor = Cursors.Default
            ProgressBar1.Value = ProgressBar1.Minimum
            ProgressBar1.Visible = False
            ToolStripStatusLabel1.Visible = True

            Dim sText1 As String = My.Resources.strTEXTSSELECTED & ": " & CStr(iTxtCount)
            Dim sText2 As String = My.Resources.strTEXTSCHANGED & ": " & CStr(iTxtIntCount)
            Dim sText3 As String = ""
            If iLockCount > 0 Then sText3 = vbCrLf & My.Resources.strTEXTSLOCKED & ": " & CStr(iLockCount)
            ' The locked count line is added only when some objects were skipped.
            Dim sText As String = sText1 & vbCrLf & sText2 & vbCrLf & sText3
            MsgBox(sText, MsgBoxStyle.Information, My.Resources.strCHANGETEXTSIZE)
        End If

    End Sub

#End Region

End Class
