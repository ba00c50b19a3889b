<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test-only helpers: open the real Form1 as the program does, and close the modal MsgBox boxes
''' that a button raises, keeping their texts. The form's tests run one at a time.
''' </summary>
Friend Module Driver
    Function OpenForm() As MIF_CON.Form1
        Dim form As New MIF_CON.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Runs the action and returns the text of each message box it showed.</summary>
    Function Messages(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' Mono's message box keeps its text in the internal UIAMessage property.
                    Dim text = box.GetType().GetProperty("UIAMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                    If text IsNot Nothing Then
                        seen.Add(text.GetValue(box))
                        box.Close()
                    End If
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Picks a file in a dialog: the program handles the dialog's FileOk.</summary>
    Sub Choose(ByVal dialog As FileDialog, ByVal path As String)
        dialog.FileName = path
        GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(dialog, {New ComponentModel.CancelEventArgs()})
    End Sub

    ''' <summary>A new folder for a test's files; its path holds no dot.</summary>
    Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "mifcon" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module
