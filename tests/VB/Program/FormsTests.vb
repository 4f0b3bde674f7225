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

        ''' <summary>Label widths as the designer leaves them: set while the form is still hidden, or left at the declared default.</summary>
        <Fact>
        Public Sub LabelWidth_SetBeforeTheFormShowsOrLeftAtItsDefault_GivesTheDesignedLabelWidth()
            Tools.Programm.Starten()
            Dim faktor = Math.Abs(Global.NORROVIO.DPI.Skalierung.SkalierungsFaktor.Width)
            Using host As New Form(), wert As New Global.NORROVIO.UI.Controls.TechnischerWert(), box As New Global.NORROVIO.UI.Controls.LabelTextBoxControl()
                host.Controls.Add(wert)
                wert.LabelWidth = 50
                Assert.True(wert.EnableLayoutWhitespace)
                Assert.Equal(CInt(50 * faktor), Tools.Programm.Feld(Of Control)(wert, "BezeichnungLabel").MinimumSize.Width)
                Assert.Equal(42, box.LabelWidth)
                Assert.Equal(CInt((42 + CInt(21 * faktor)) * faktor), Tools.Programm.Feld(Of Control)(box, "BezeichnungLabel").MinimumSize.Width)
            End Using
        End Sub

        ''' <summary>A printed Lambda bar (IstLambda) takes the Lambda colours: a Lambda above the yellow limit is red with white text at a load of 50 %.</summary>
        <Fact>
        Public Sub DynamicProgressBar_IstLambda_ColoursByTheLambdaLimits()
            Tools.Programm.Starten()
            Dim gelb = Global.NORROVIO.Main.gApp.Environment.Config.LambdaWertGelb
            Using bar As New Global.NORROVIO.UI.Controls.DynamicProgressBar() With {.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos, .IstLambda = True}
                bar.ErgebnisItem = New Global.NORROVIO.DriveControl.Entities.KalkulationsErgebnis(gelb + 1, 50, "Ergebnis_Lambda", "", "Lambda", Global.NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos, Global.NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Motor, "Lambda")
                Assert.Equal(System.Drawing.Color.White, Tools.Programm.Feld(Of Control)(bar, "ProgressBar").ForeColor)
            End Using
        End Sub

        ''' <summary>The calculator in a value box evaluates the typed text after the typing pause on the UI thread, as the timer's thread may touch no element.</summary>
        <Fact>
        Public Sub CalculatorButton_AfterTheTypingPause_EvaluatesOnTheUiThread()
            Tools.Programm.Starten()
            Dim vorher = Threading.SynchronizationContext.Current
            Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            Try
                Using host As New Form(), box As New Global.NORROVIO.UI.Controls.TechnischerWertTextBox()
                    host.Controls.Add(box)
                    host.Show()
                    Dim rechner = Tools.Programm.Feld(Of Object)(box, "_calculatorDropDownButton")
                    Dim threads As New Concurrent.ConcurrentQueue(Of Integer)
                    AddHandler Tools.Programm.Feld(Of Telerik.WinControls.RadObject)(rechner, "_waitingBar").PropertyChanged, Sub() threads.Enqueue(Threading.Thread.CurrentThread.ManagedThreadId)
                    Tools.Programm.Feld(Of Telerik.WinControls.UI.RadTextBoxElement)(rechner, "_calculationTextBox").Text = "1+2"
                    Dim ende = DateTime.Now.AddSeconds(5)
                    While threads.Count < 2 AndAlso DateTime.Now < ende
                        System.Windows.Forms.Application.DoEvents()
                        Threading.Thread.Sleep(10)
                    End While
                    Assert.Equal({Threading.Thread.CurrentThread.ManagedThreadId, Threading.Thread.CurrentThread.ManagedThreadId}, threads.ToArray())
                End Using
            Finally
                Threading.SynchronizationContext.SetSynchronizationContext(vorher)
            End Try
        End Sub

        ''' <summary>The value boxes, also those with a check box or radio button, check a value given in another unit, and a unit choice, against their limits in that unit.</summary>
        <Fact>
        Public Sub TechnischerWertUndMitCheckBoxOderRadioButton_ConvertTheirLimitsToTheUnitOfAGivenValue()
            Tools.Programm.Starten()
            Dim einheiten = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheiten(Global.NORROVIO.DriveControl.Einheiten.Maß.Temperatur)
            Dim kelvin = einheiten.First(Function(e) e.EinheitenID = 1), celsius = einheiten.First(Function(e) e.EinheitenID = 2)
            For Each c As Object In {New Global.NORROVIO.UI.Controls.TechnischerWert(), New Global.NORROVIO.UI.Controls.TechnischerWertMitCheckBox(), New Global.NORROVIO.UI.Controls.TechnischerWertMitRadioButton()}
                Using CType(c, IDisposable)
                    ' Shown in °C, limited to 233.15 K .. 333.15 K (the calculation unit): -40 °C .. 60 °C.
                    c.DefaultEinheitenID = CType(2, Short?) : c.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Temperatur
                    c.Maximum = 333.15 : c.Minimum = 233.15
                    Dim wert As New Global.NORROVIO.DriveControl.Einheiten.TechnischerWert(300, kelvin, Global.NORROVIO.DriveControl.Einheiten.Maß.Temperatur)
                    c.TechnischerWert = wert
                    Dim box = Tools.Programm.Feld(Of Global.NORROVIO.UI.Controls.TechnischerWertTextBox)(c, "WertTextBox")
                    Assert.Equal(300.0, box.Wert)
                    Assert.Equal(333.15, box.Maximum.Value, 6)

                    ' The user's choice of °C and then K.
                    c.Einheit = celsius : c.Einheit = kelvin
                    Assert.Equal(233.15, box.Minimum.Value, 6)
                End Using
            Next
        End Sub

        ''' <summary>A lone sign, which the box lets a user type to start a number, is read as 0 on a click into the box and when it is left.</summary>
        <Fact>
        Public Sub TechnischerWertTextBox_ReadsALoneSignAsZero()
            Using box As New Global.NORROVIO.UI.Controls.TechnischerWertTextBox With {.Text = "+"}
                GetType(Global.NORROVIO.UI.Controls.TechnischerWertTextBox).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {EventArgs.Empty})
                box.EndEdit()
                Assert.Equal(0.0, box.Wert)
            End Using
        End Sub

        ''' <summary>The recent-files queue without rearranging keeps equal items; Dequeue takes the oldest at the end, also when a full queue evicts.</summary>
        <Fact>
        Public Sub Queue_WithEqualItems_DequeuesTheOldestAtTheEnd()
            Dim queue As New Global.NORROVIO.Lib.Queue(Of String)({"a", "b", "a"}, 3)
            queue.Enqueue("c")
            Assert.Equal({"c", "a", "b"}, queue.ToArray())
        End Sub

        ''' <summary>The trace window's "copy all" on an empty log box, as after clearing the messages, copies nothing and throws nothing.</summary>
        <Fact>
        Public Sub Tracing_AllesKopierenOnAnEmptyLog_Returns()
            Tools.Programm.Starten()
            Using f As New Global.NORROVIO.UI.Utilities.Tracing()
                Assert.Equal("", Tools.Programm.Feld(Of RichTextBox)(f, "LogRichTextBox").Text)
                GetType(Global.NORROVIO.UI.Utilities.Tracing).GetMethod("AllesKopierenContextMenuItem_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
            End Using
        End Sub

    End Class

End Namespace
