Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a scenario of the program's forms on its own STA thread, as the program's UI thread, with a
''' timer there that answers the modal dialogs the program opens: Mensgem and the MessageBox / MsgBox
''' windows are recorded in Textos and answered by Resposta (True: Sim / Yes); any other modal form
''' is handed to AoMostrar once; ACadaTique runs at every tick.
''' </summary>
Public Class Dialogos
    Public ReadOnly Textos As New List(Of String)
    Public Resposta As Func(Of String, Boolean) = Function(texto) True
    Public AoMostrar As Action(Of Form) = Sub(f) f.Close()
    Public ACadaTique As Action = Sub() Return
    Private ReadOnly vistos As New HashSet(Of Form)

    ' One UI thread for every scenario, as the program has; Application.Exit posts its quit message to
    ' this thread's queue, and the DoEvents after each scenario takes it out.
    Private Shared ReadOnly fila As New Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly ui As Thread = IniciarUi()

    Private Shared Function IniciarUi() As Thread
        Dim t As New Thread(Sub()
                                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException, True)
                                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                For Each acao In fila.GetConsumingEnumerable()
                                    acao()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Shared Function Rodar(cenario As Action(Of Dialogos), Optional resposta As Func(Of String, Boolean) = Nothing,
                                 Optional aoMostrar As Action(Of Form) = Nothing) As Dialogos
        Dim d As New Dialogos
        If resposta IsNot Nothing Then d.Resposta = resposta
        If aoMostrar IsNot Nothing Then d.AoMostrar = aoMostrar
        Dim erro As Exception = Nothing
        Using fim As New ManualResetEventSlim
            fila.Add(Sub()
                         Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
                             AddHandler timer.Tick, AddressOf d.Responder
                             timer.Start()
                             Try
                                 cenario(d)
                             Catch ex As Exception
                                 erro = ex
                             End Try
                         End Using
                         Application.DoEvents()
                         fim.Set()
                     End Sub)
            If Not fim.Wait(TimeSpan.FromMinutes(4)) Then Throw New TimeoutException("cenário não terminou: " & String.Join(" | ", d.Textos))
        End Using
        If erro IsNot Nothing Then Throw New Exception(erro.Message & " | diálogos: " & String.Join(" | ", d.Textos), erro)
        Return d
    End Function

    ''' <summary>
    ''' Whether a user can click the control: it and every parent are visible and enabled, its centre lies
    ''' inside each parent and on the screen, and no other control lies over it there.
    ''' </summary>
    Public Shared Function AoAlcance(controle As Control) As Boolean
        ' What the screen shows once the window messages of the last step have been handled, as a user sees it.
        Application.DoEvents()
        Dim centro = controle.PointToScreen(New Point(controle.Width \ 2, controle.Height \ 2))
        Dim c = controle
        Do While c.Parent IsNot Nothing
            Dim ponto = c.Parent.PointToClient(centro)
            If Not (c.Visible AndAlso c.Enabled AndAlso c.Parent.ClientRectangle.Contains(ponto) AndAlso
                    c.Parent.GetChildAtPoint(ponto, GetChildAtPointSkip.Invisible) Is c) Then Return False
            c = c.Parent
        Loop
        Return c.Visible AndAlso c.Enabled AndAlso Screen.FromControl(c).Bounds.Contains(centro)
    End Function

    ''' <summary>Raises a control's Click as a user's click does; fails when the user could not click it.</summary>
    Public Shared Sub Clicar(controle As Control)
        Assert.True(AoAlcance(controle), controle.Name & " não está ao alcance do usuário")
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {EventArgs.Empty})
    End Sub

    ''' <summary>Types into a field as a user does: a click on its placeholder, then the keys go where the focus is.</summary>
    Public Shared Sub Digitar(f As Form, placeholder As Label, texto As String)
        Clicar(placeholder)
        f.ActiveControl.Text = texto
    End Sub

    Private Sub Responder(sender As Object, e As EventArgs)
        ' A click pumps the window messages, and with them this timer: one tick at a time.
        If respondendo Then Return
        respondendo = True
        Try
            Responder()
        Finally
            respondendo = False
        End Try
    End Sub

    Private respondendo As Boolean

    Private Sub Responder()
        ACadaTique()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is Update.Mensgem Then
                Dim m = DirectCast(f, Update.Mensgem)
                Textos.Add(m.Texto.Text)
                Clicar(If(Resposta(m.Texto.Text) AndAlso m.ButaoSim.Visible, m.ButaoSim, m.ButaoNao))
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Dim texto = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Textos.Add(texto)
                f.DialogResult = If(Resposta(texto), DialogResult.Yes, DialogResult.No)
            ElseIf f.Modal AndAlso vistos.Add(f) Then
                ' Later, from the form's own loop: a tick does not come again while this one runs.
                f.BeginInvoke(Sub() AoMostrar(f))
            End If
        Next
    End Sub

    ''' <summary>Empties the C: drive stand-in's folders of the program.</summary>
    Public Shared Sub Limpar()
        For Each pasta In {"C:\Allerel_Sistemas", "C:\INSTALAR"}
            If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        Next
    End Sub
End Class
