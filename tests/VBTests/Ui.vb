<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches a form's controls as the designer declared them, and answers its message boxes.
''' </summary>
Module Ui

    Function Ctl(ByVal form As Object, ByVal name As String) As Object
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim p = form.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(form, Nothing)
        Return form.GetType().GetField(name, flags).GetValue(form)
    End Function

    Sub Click(ByVal form As Object, ByVal name As String)
        CType(Ctl(form, name), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The TCP connections open from this machine to the SQL Server stand-in's port 1433 (hex 0599).
    ''' A pooled connection that was closed stays open for reuse; one left open makes the next
    ''' Open start another.
    ''' </summary>
    Function SqlConnectionsOpen() As Integer
        Return File.ReadAllLines("/proc/net/tcp").Skip(1).Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).Count(Function(f) f(2).EndsWith(":0599") AndAlso f(3) = "01")
    End Function

    Function Rows(ByVal list As ListView) As String()()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) New String() {i.Text, i.SubItems(1).Text}).ToArray()
    End Function

    ''' <summary>
    ''' Runs action; each message box it shows is read and answered with the next answer (OK when
    ''' none is left). Returns the texts in the order shown.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                           texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                           f.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

End Module
