''' <summary>
''' Answers the message boxes and modal reports that open while a test drives the forms.
''' </summary>
Module Dialogs
    ''' <summary>
    ''' Runs action. Each message box that opens meanwhile is answered with answer; each intel
    ''' report is focused and closed with OK, or with its first sabotage target that is offered;
    ''' each announcement is closed. Their texts are returned in order.
    ''' </summary>
    Function MessagesDuring(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        Dim ticker As New Timer()
        ticker.Interval = 50
        AddHandler ticker.Tick, Sub()
                                    For Each f As Form In New ArrayList(Application.OpenForms)
                                        If Not f.Visible Then Continue For
                                        If f.GetType().Name = "MessageBoxForm" Then
                                            seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                            f.DialogResult = answer
                                        ElseIf TypeOf f Is frmStart AndAlso f.Modal Then
                                            Dim report As frmStart = CType(f, frmStart)
                                            Focus(report)
                                            seen.Add(report.lEventName.Text & ": " & report.lMessage.Text)
                                            For Each b As Button In New Button() {report.cmdIntelOK, report.cmdTroops, report.cmdDefences, report.cmdResources, report.cmdIntelligence}
                                                If b.Visible AndAlso b.Enabled Then
                                                    b.PerformClick()
                                                    Exit For
                                                End If
                                            Next
                                        ElseIf TypeOf f Is frmAnnounce AndAlso f.Modal Then
                                            Dim board As frmAnnounce = CType(f, frmAnnounce)
                                            If board.Controls.GetChildIndex(board.pTech) = 0 Then
                                                seen.Add(board.lTech.Text)
                                            Else
                                                seen.Add(MessageType & ": " & String.Join(" ", board.lAnn1.Text, board.lAnn2.Text, board.lAnn3.Text, board.lAnn4.Text))
                                            End If
                                            f.Close()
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
    ''' Raises the form's Activated event, as focusing its window does. Without a window manager,
    ''' as under a bare Xvfb, nothing else does.
    ''' </summary>
    Sub Focus(ByVal form As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Clicks a control as the player does, running every handler its Click event has.
    ''' </summary>
    Sub ClickOn(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
    End Sub
End Module
