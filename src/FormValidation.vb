''' <summary>
''' Mono's ContainerControl.Validate is a stub that writes nothing. The forms call ValidateFocused where
''' they validate before saving: it writes the focused control's bindings, as Validate does on Windows.
''' </summary>
Friend Module FormValidation

    Friend Function ValidateFocused(ByVal frm As ContainerControl) As Boolean
        Dim ctrlFocused As Control = frm.ActiveControl
        Do While TypeOf ctrlFocused Is ContainerControl AndAlso DirectCast(ctrlFocused, ContainerControl).ActiveControl IsNot Nothing
            ctrlFocused = DirectCast(ctrlFocused, ContainerControl).ActiveControl
        Loop
        If ctrlFocused IsNot Nothing Then ctrlFocused.DataBindings.Cast(Of Binding).ToList().ForEach(Sub(b) b.WriteValue())
        Return frm.Validate()
    End Function

End Module
