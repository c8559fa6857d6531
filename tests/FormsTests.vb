''' <summary>Every form of the program constructs: its designer finds the resources it reads (grid layouts, image lists).</summary>
Public Class FormsTests
    <Fact>
    Public Sub EveryFormConstructsWithItsResources()
        NewSet()
        Dim failed As New List(Of String)
        Dim forms = GetType(FENRELOR.main).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract).ToList()
        For Each t In forms
            Dim ctor = t.GetConstructors().OrderBy(Function(c) c.GetParameters().Length).First()
            Dim args = ctor.GetParameters().Select(Function(p) Sample(p.ParameterType)).ToArray()
            Try
                Dim f = CType(ctor.Invoke(args), Form)
                f.Dispose()
                ' Formmain keeps no Dispose of its own: stop its timers with their container.
                CType(t.GetField("components", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(f), IDisposable)?.Dispose()
            Catch ex As Exception
                failed.Add(t.Name & ": " & If(ex.InnerException, ex).Message)
            End Try
        Next
        Assert.Empty(failed)
        Assert.True(forms.Count > 90)
    End Sub

    Private Shared Function Sample(ByVal t As Type) As Object
        If t Is GetType(String) Then Return ""
        If t Is GetType(Date) Then Return FENRELOR.main.nowdate
        If t Is GetType(C1.Win.C1FlexGrid.C1FlexGrid) Then Return New C1.Win.C1FlexGrid.C1FlexGrid
        If t.IsValueType Then Return Activator.CreateInstance(t)
        Return Nothing
    End Function
End Class
