Imports System.Reflection
Imports System.Windows.Forms

Namespace Program

    ''' <summary>
    ''' The windows of NORROVIO, NORROVIO.Lib and Nova.WinForms.TelerikExt as the program builds them:
    ''' after Main.Init(), every form and user control that has a parameterless constructor runs its
    ''' InitializeComponent on the Telerik stand-in under Mono.
    ''' </summary>
    Public Class FormsTests

        <Fact>
        Public Sub EveryFormAndUserControl_IsCreatedAndDisposedWithoutAnException()
            ' Main.Init() once per test run: the start tests' one, unless another test has already run it.
            Tools.Programm.Starten()

            Dim typen = {GetType(Global.NORROVIO.UI.MainForm).Assembly, Assembly.Load("NORROVIO.Lib"), Assembly.Load("Nova.WinForms.TelerikExt")} _
                .SelectMany(Function(a) a.GetTypes()) _
                .Where(Function(t) Not t.IsAbstract AndAlso Not t.ContainsGenericParameters AndAlso
                           (GetType(Form).IsAssignableFrom(t) OrElse GetType(UserControl).IsAssignableFrom(t)) AndAlso
                           t.GetConstructor(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Type.EmptyTypes, Nothing) IsNot Nothing) _
                .ToList()
            Dim fehler As New List(Of String)
            For Each typ In typen
                Try
                    CType(Activator.CreateInstance(typ, True), IDisposable).Dispose()
                Catch ex As TargetInvocationException
                    fehler.Add($"{typ.FullName}: {ex.InnerException.GetType().Name}: {ex.InnerException.Message}")
                End Try
            Next

            Assert.True(typen.Count > 100, $"only {typen.Count} types found")
            Assert.True(fehler.Count = 0, String.Join(vbNewLine, fehler))
        End Sub

    End Class

End Namespace
