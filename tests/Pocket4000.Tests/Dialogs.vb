''' <summary>
''' Answers the message boxes and modal reports that open while a test drives the forms.
''' </summary>
Module Dialogs
    ''' <summary>
    ''' Runs action; each message box that opens meanwhile is answered with answer, and its text
    ''' kept in the returned list, in order.
    ''' </summary>
    Function MessagesDuring(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        Dim ticker As New Timer()
        ticker.Interval = 50
        AddHandler ticker.Tick, Sub()
                                    For Each f As Form In New ArrayList(Application.OpenForms)
                                        If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                            seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                            f.DialogResult = answer
                                        End If
                                    Next
                                End Sub
        ticker.Start()
        Try
            action()
        Finally
            ticker.Stop()
            ticker.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' Lets the forms handle their window messages for a while, as they would between clicks.
    ''' </summary>
    Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do While clock.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Raises the form's Activated event, as focusing its window does. Without a window manager,
    ''' as under a bare Xvfb, nothing else does.
    ''' </summary>
    Sub Focus(ByVal form As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, New Object() {EventArgs.Empty})
    End Sub
End Module
