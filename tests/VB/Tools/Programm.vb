Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace Tools

    ''' <summary>NORROVIO's tools, settings, help and update jobs after Main.Init(), as the start tests join the program.</summary>
    Friend Module Programm

        ''' <summary>
        ''' One Main.Init() per process (a second one finds the database connection open): the start
        ''' tests' own, which builds the databases first. Tests with repositories of their own leave
        ''' Repositories.Current cleared; then the program's are made again on Init's connections.
        ''' </summary>
        Friend Sub Starten()
            Dim gestartet = CType(GetType(Program.StartTests).GetField("Gestartet", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Lazy(Of Boolean))
            Assert.True(gestartet.Value)
            ' Unattended, as the program's own unit testing runs: boxes are logged, not shown. Tests
            ' that answer boxes from a timer switch them on for themselves.
            Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen = False
            Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen = False
            If Global.NORROVIO.DriveControl.Repositories.Repositories.Current Is Nothing Then
                Dim app = Global.NORROVIO.Main.gApp
                Dim repositories As New Global.NORROVIO.DriveControl.Repositories.Repositories(app.DataFactory, app.DataFactoryCustomer)
                Global.NORROVIO.DriveControl.Repositories.Repositories.Current = repositories
                ' As Main.Init loads them.
                repositories.GetriebeRepository.FensaniaGetriebeLaden = Global.NORROVIO.CommandLine.FensaniaGetriebeLaden
                repositories.GetriebeRepository.GetriebeInitialisieren()
                repositories.GetriebeRepository.GetGetriebeBaureihen()
                repositories.GetriebeRepository.GetGetriebe()
                repositories.MotorRepository.GetMotoren()
            End If
        End Sub

        ''' <summary>
        ''' A design tab as the main window joins it: the Regelstrecke filling a shown window, registered
        ''' with a new RegelstreckenManager.
        ''' </summary>
        Friend Function Entwurf(fenster As Form, strecke As Global.NORROVIO.UI.Controls.Regelstrecke) As Global.NORROVIO.UI.Manager.RegelstreckenManager
            Dim manager As New Global.NORROVIO.UI.Manager.RegelstreckenManager(Global.NORROVIO.Main.gApp.Language)
            strecke.Dock = DockStyle.Fill
            fenster.Controls.Add(strecke)
            fenster.Show()
            manager.RegelstreckeRegistrieren(strecke)
            Return manager
        End Function

        ''' <summary>
        ''' Runs a handler that opens modal dialogs. A timer hands each new one to the answer (posted,
        ''' so the timer keeps answering the boxes it opens); one still open a second later is
        ''' cancelled, then answered No (a "save changes?" question), so nothing waits for a user.
        ''' </summary>
        Friend Sub Modal(handler As Action, antwort As Action(Of Form))
            Dim runden = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToDictionary(Function(f) f, Function(f) -1)
            Dim fehler As Exception = Nothing
            Using timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToArray()
                                               Dim runde As Integer = 0
                                               runden.TryGetValue(f, runde)
                                               If runde < 0 Then Continue For
                                               runden(f) = runde + 1
                                               Dim dialog = f
                                               If runde = 0 Then
                                                   dialog.BeginInvoke(New Action(Sub()
                                                                                     Try
                                                                                         antwort(dialog)
                                                                                     Catch ex As Exception
                                                                                         fehler = If(fehler, ex)
                                                                                     End Try
                                                                                 End Sub))
                                               ElseIf runde = 10 OrElse runde = 20 Then
                                                   Dim ergebnis = If(runde = 10, DialogResult.Cancel, DialogResult.No)
                                                   dialog.BeginInvoke(New Action(Sub() dialog.DialogResult = ergebnis))
                                               End If
                                           Next
                                       End Sub
                timer.Start()
                handler()
            End Using
            If fehler IsNot Nothing Then Throw New InvalidOperationException("Dialog", fehler)
        End Sub

        ''' <summary>A form's designer field (Friend WithEvents) or private member.</summary>
        Friend Function Feld(Of T)(objekt As Object, name As String) As T
            Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
            Dim eigenschaft = objekt.GetType().GetProperty(name, flags)
            Return CType(If(eigenschaft IsNot Nothing, eigenschaft.GetValue(objekt), objekt.GetType().GetField(name, flags).GetValue(objekt)), T)
        End Function

        ''' <summary>Types <paramref name="text"/> into a value field and leaves it, as a user does.</summary>
        Friend Sub Eingeben(feld As Control, text As String)
            Dim box = If(TypeOf feld Is Global.NORROVIO.UI.Controls.TechnischerWertTextBox, feld, Alle(feld).OfType(Of Global.NORROVIO.UI.Controls.TechnischerWertTextBox)().First())
            box.Text = text
            DirectCast(box, Global.NORROVIO.UI.Controls.TechnischerWertTextBox).EndEdit()
        End Sub

        Friend Function Alle(c As Control) As IEnumerable(Of Control)
            Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(Alle(k)))
        End Function

    End Module

End Namespace
