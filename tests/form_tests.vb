Imports DYASTIMA_GUI

''' <summary>The jobs that the main window does by itself.</summary>
Public Class form_tests
    <Fact>
    Public Sub check_says_valid_scenario_or_lists_the_errors()
        Dim form As mainForm = open_form(valid_scenario())
        Assert.Equal({"Valid scenario"}, boxes(Sub() click(form, "check_btn")))
        find(form, "id_txt").Text = ""
        Assert.StartsWith("scenario ID", boxes(Sub() click(form, "check_btn")).Single())
    End Sub
End Class
