Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers

    ''' <summary>Shows a new main window as the program does, on settings as at a first start.</summary>
    Function ShowForm() As Form1
        For Each saved As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories)
            If saved.Contains("iXText.Tests") Then File.Delete(saved)
        Next
        iXText.My.MySettings.Default.Reload()
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>Runs an action and returns the text of the message box it shows, which it closes.</summary>
    Function Answer(action As Action) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If box.GetType().Name = "MessageBoxForm" Then
                        text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        timer.Stop()
                        box.Close()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

End Module
