Imports System.Reflection
Imports DYASTIMA_GUI

''' <summary>
''' Drives mainForm as the program joins it. The launcher check in mainForm_Load is not passed
''' here: a test begins behind it, with the settings that Load would leave, and then clicks,
''' types and answers message boxes as a user does.
''' </summary>
Module form_driver
    ''' <summary>The form as Load leaves it after the launcher check, showing the given scenarios.</summary>
    Function open_form(ParamArray scenarios As scenario()) As mainForm
        Dim form As New mainForm
        Dim opened As New settings
        If scenarios.Length = 0 Then
            opened.newscenario()
        Else
            opened.scenarioObj.AddRange(scenarios)
        End If
        set_field(form, "settingsObj", opened)
        find(form, "runid_cb").Items.Add("NEW RUN: Current Scenario")
        find(form, "runid_cb").SelectedIndex = 0
        If scenarios.Length > 0 Then invoke(form, "read_scenario")
        For Each label As String In {"scenario_label", "spectrum_label", "composition_label"}
            invoke(form, label)
        Next
        Return form
    End Function

    Function find(form As Control, name As String) As Object
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Whether the control shows once its window does: the tests' form is never shown.</summary>
    Function shown(control As Control) As Boolean
        Return GetType(Control).GetField("is_visible", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(control)
    End Function

    ''' <summary>The folder that the form's folder dialog is to be answered with.</summary>
    Sub choose_folder(form As mainForm, folder As String)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        form.GetType.GetProperty("browser", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form).SelectedPath = folder
    End Sub

    ''' <summary>Lets the form handle its events until done, as its message loop would.</summary>
    Sub wait_until(done As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(60)
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Raises the control's Click, as a click on it does.</summary>
    Sub click(form As mainForm, name As String)
        invoke(find(form, name), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Runs action, answers each message box it raises with answer, and returns their texts.</summary>
    Function boxes(action As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                   If box Is Nothing Then Exit Sub
                                   ' A folder dialog is answered with the folder chosen before it opened.
                                   If box.GetType.Name <> "MessageBoxForm" Then
                                       CType(box.AcceptButton, Button).PerformClick()
                                       Exit Sub
                                   End If
                                   texts.Add(field(box, "msgbox_text"))
                                   Dim buttons As Button() = field(box, "buttons")
                                   Dim chosen As Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.DialogResult = answer)
                                   If chosen Is Nothing Then chosen = buttons(0)
                                   chosen.PerformClick()
                               End Sub
        watch.Start()
        Try
            action()
        Finally
            watch.Dispose()
        End Try
        Return texts
    End Function
End Module
