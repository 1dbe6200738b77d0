' Le programme lancé comme un utilisateur le lance : test.sh fait le dossier machine neuf (machine.sh) et y
' démarre ces tests ; Form1 tourne ici sur son propre fil, et Répondeur répond aux fenêtres modales comme
' l'utilisateur : Form5 par Continuer (pendant l'essai), Form12 et Form14 par OK, un message par OK,
' sauf si le test a mis sa propre réponse dans Réponses.

' un seul programme par série de tests : les tests passent l'un après l'autre
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Programme
    Public F As Form1
    ' réponses du test, par nom de fenêtre (Form6, Form9 ...) ou "msg" pour un message : servies dans l'ordre
    Public Réponses As New Dictionary(Of String, Queue(Of Action(Of Form)))
    Public Vus As New List(Of String)
    Private ReadOnly verrou As New Object
    Private ui As Thread

    Public Sub Répondre(ByVal nom As String, ByVal réponse As Action(Of Form))
        SyncLock verrou
            If Not Réponses.ContainsKey(nom) Then Réponses(nom) = New Queue(Of Action(Of Form))
            Réponses(nom).Enqueue(réponse)
        End SyncLock
    End Sub

    ' un message répondu par Oui/OK ou Non/Annuler
    Public Sub RépondreMsg(ByVal oui As Boolean)
        Répondre("msg", Sub(m) m.DialogResult = If(oui, DialogResult.OK, DialogResult.Cancel))
    End Sub

    Public Function Démarrer() As Form1
        If F IsNot Nothing Then Return F
        ' xunit se place dans le dossier des tests : le programme, lui, tourne dans le dossier machine (le PC)
        Dim p As String = Application.StartupPath
        Directory.SetCurrentDirectory(p.Substring(0, p.IndexOf("/c:/")))
        Dim r As New Thread(AddressOf Répondeur) With {.IsBackground = True}
        r.Start()
        ui = New Thread(Sub()
                            Dim f1 As New Form1
                            AddHandler f1.Shown, Sub() F = f1
                            Application.Run(f1)
                        End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf Finir
        Dim fin As Date = Now.AddSeconds(120)
        While F Is Nothing AndAlso Now < fin AndAlso ui.IsAlive
            Thread.Sleep(100)
        End While
        Return F
    End Function

    ' les tests finis, avant la sortie du lanceur : les fenêtres sont fermées et libérées sur leur fil, et ce fil
    ' finit (sinon Mono l'interrompt en pleine peinture et finalise des contrôles vivants, et le lanceur rend 1)
    Private Sub Finir(ByVal sender As Object, ByVal e As EventArgs)
        Try
            F.Invoke(Sub()
                         For Each w As Form In Application.OpenForms.Cast(Of Form)().ToList()
                             w.Dispose()
                         Next
                         Application.ExitThread()
                     End Sub)
        Catch
        End Try
        ui.Join(10000)
    End Sub

    ' exécute sur le fil de Form1 et attend la fin (les fenêtres modales ouvertes entre-temps sont répondues)
    Public Sub Sur(ByVal a As Action)
        F.Invoke(a)
    End Sub

    Private Sub Répondeur()
        Do
            Thread.Sleep(150)
            Dim fenêtres As New List(Of Form)
            Try
                For Each f As Form In Application.OpenForms
                    If f.Modal AndAlso f.Visible Then fenêtres.Add(f)
                Next
            Catch
            End Try
            For Each f As Form In fenêtres
                Dim nom As String = If(f.GetType().Assembly Is GetType(Form).Assembly, "msg", f.Name)
                Dim réponse As Action(Of Form) = Nothing
                SyncLock verrou
                    If Réponses.ContainsKey(nom) AndAlso Réponses(nom).Count > 0 Then réponse = Réponses(nom).Dequeue()
                End SyncLock
                If réponse Is Nothing Then réponse = AddressOf ParDéfaut
                SyncLock verrou
                    Vus.Add(nom)
                End SyncLock
                Try
                    f.Invoke(réponse, f)
                Catch
                End Try
            Next
        Loop
    End Sub

    Private Sub ParDéfaut(ByVal f As Form)
        Select Case f.Name
            Case "Form5" : CType(f, Form5).Button2.PerformClick()
            Case Else
                If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
        End Select
    End Sub
End Module
