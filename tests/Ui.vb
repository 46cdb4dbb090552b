Imports System.Reflection

''' <summary>Reaches what a user reaches on a form: its controls, also those in Private fields.</summary>
Friend Module Ui

    Function Ctl(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner), T)
    End Function

End Module
