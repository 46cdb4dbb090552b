Imports System.Reflection

''' <summary>Reaches what a user reaches on a form: its controls, also those in Private fields, and
''' what a mouse or keyboard raises on them.</summary>
Friend Module Ui

    Function Ctl(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner), T)
    End Function

    ''' <summary>Raises what a mouse or keyboard would (OnMouseDown, OnKeyUp, OnClick ...).</summary>
    Sub Raise(target As Control, method As String, args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    ''' <summary>A mouse click on a control that has no PerformClick (labels, pictures, forms).</summary>
    Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

End Module
