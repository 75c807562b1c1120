Imports System.Reflection

''' <summary>
''' Reaches the private members that the form and the scenario join their jobs through.
''' </summary>
Module reach
    Private Const members As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Function field(owner As Object, name As String) As Object
        Return owner.GetType.GetField(name, members).GetValue(owner)
    End Function

    Sub set_field(owner As Object, name As String, value As Object)
        owner.GetType.GetField(name, members).SetValue(owner, value)
    End Sub

    Function invoke(owner As Object, name As String, ParamArray args As Object()) As Object
        Return owner.GetType.GetMethod(name, members).Invoke(owner, args)
    End Function
End Module
