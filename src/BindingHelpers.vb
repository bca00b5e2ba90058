''' <summary>
''' Where Mono's Windows Forms bindings differ from those on Windows, the forms go through these, so
''' that they work as they do there.
''' </summary>
Friend Module BindingHelpers

    ''' <summary>
    ''' Mono's ContainerControl.Validate is a stub that writes nothing. The forms call this where they
    ''' validate before saving: it writes the focused control's bindings, as Validate does on Windows.
    ''' </summary>
    Friend Function ValidateFocused(ByVal frm As ContainerControl) As Boolean
        Dim ctrlFocused As Control = frm.ActiveControl
        Do While TypeOf ctrlFocused Is ContainerControl AndAlso DirectCast(ctrlFocused, ContainerControl).ActiveControl IsNot Nothing
            ctrlFocused = DirectCast(ctrlFocused, ContainerControl).ActiveControl
        Loop
        If ctrlFocused IsNot Nothing Then ctrlFocused.DataBindings.Cast(Of Binding).ToList().ForEach(Sub(b) b.WriteValue())
        Return frm.Validate()
    End Function

    ''' <summary>
    ''' Mono's BindingSource.AddNew leaves the position where it was, so what was typed for a new
    ''' record went into the one shown before, and Mono shows no change to the current row made outside
    ''' an edit (the No a saved new row gets). The forms hand the ListChanged of the binding sources
    ''' their navigators add to here: the new row is made the current one, and a change to the current
    ''' row is shown, as on Windows.
    ''' </summary>
    Friend Sub ShowNewRow(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        Dim bs As BindingSource = DirectCast(sender, BindingSource)
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso DirectCast(bs(e.NewIndex), DataRowView).IsNew Then bs.Position = e.NewIndex
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemChanged AndAlso e.NewIndex = bs.Position AndAlso Not DirectCast(bs.Current, DataRowView).IsEdit Then bs.CurrencyManager.Bindings.Cast(Of Binding).ToList().ForEach(Sub(b) b.ReadValue())
    End Sub

    ''' <summary>
    ''' Mono's Process.Start of a file, a URL or a mailto: link opens nothing (it finds xdg-open but
    ''' does not run it), so under Mono they are handed to xdg-open itself. Where that cannot start, it
    ''' throws as Process.Start does, and each caller handles that as before.
    ''' </summary>
    Friend Sub OpenDocument(ByVal strTarget As String)
        If Type.GetType("Mono.Runtime") Is Nothing Then Process.Start(strTarget) Else Process.Start("xdg-open", """" & strTarget & """")
    End Sub

    ''' <summary>
    ''' Mono's Binding does not read its NullValue back as empty: it parses the "-" of an empty number
    ''' box as a number, fails and keeps the focus in the box. frmMain hands the Parse of its text boxes'
    ''' bindings here: the null text is stored as the data source's null value, as on Windows.
    ''' </summary>
    Friend Sub ParseNullValue(ByVal sender As Object, ByVal e As ConvertEventArgs)
        Dim b As Binding = DirectCast(sender, Binding)
        If b.NullValue IsNot Nothing AndAlso b.NullValue.Equals(e.Value) Then e.Value = b.DataSourceNullValue
    End Sub

    ''' <summary>
    ''' Mono's Binding writes a control's value back on every validation, where Windows writes only what
    ''' the control changed, and a row written with its own values counts as modified: saving it wrote
    ''' its old values over what the database had got since from elsewhere. frmMain hands the RowChanged
    ''' of its sensors here: a row whose values are all its original ones counts as unchanged again.
    ''' </summary>
    Friend Sub KeepUnchangedRow(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        If e.Action = DataRowAction.Change AndAlso e.Row.RowState = DataRowState.Modified AndAlso e.Row.Table.Columns.Cast(Of DataColumn).All(Function(c) e.Row(c, DataRowVersion.Original).Equals(e.Row(c))) Then e.Row.AcceptChanges()
    End Sub

End Module
