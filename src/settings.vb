' Keeps a list of scenario objects and the index of the selected one; newscenario appends a
' scenario, selects it and then initializes it.
Imports System.Data.SQLite

Public Class settings
    Public currentscenario As Integer
    Public library As String
    Public datasets As String
    Public scenarioObj As List(Of scenario)

    Public Sub New()
        Try
            Me.scenarioObj = New List(Of scenario)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub newscenario()
        Try
            Me.scenarioObj.Add(New scenario)
            ' The appended item sits at Count - 1, so with two existing scenarios the new one gets
            ' index 2.
            Me.currentscenario = Me.scenarioObj.Count - 1
            Me.scenarioObj(Me.currentscenario).newscenario()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
