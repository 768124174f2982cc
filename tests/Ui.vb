''' <summary>
''' Answers the program's windows while an action runs, as a person would: a timer on the same
''' thread hands the window on top to each step in turn, once that window is the step's own. The
''' step's work is posted to the window, so that a dialog it opens runs while the timer keeps
''' ticking (Mono doesn't fire a timer again inside its own Tick). The texts of the message boxes
''' are kept, and what a step throws fails the test.
''' </summary>
Public Class Ui
    Public Shared Mensajes As New List(Of String)

    Public Class Paso
        Public Coincide As Func(Of Form, Boolean)
        Public Hacer As Action(Of Form)
    End Class

    Public Shared Sub Con(accion As Action, ParamArray pasos() As Paso)
        Dim i As Integer = 0
        Dim enviado As Boolean = False
        Dim inicio As Date = Date.Now
        Dim fallo As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim arriba As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
                               If arriba Is Nothing OrElse enviado Then Return
                               If i < pasos.Length AndAlso pasos(i).Coincide(arriba) Then
                                   Dim paso As Paso = pasos(i)
                                   i += 1
                                   enviado = True
                                   inicio = Date.Now
                                   arriba.BeginInvoke(New MethodInvoker(Sub()
                                                                            enviado = False
                                                                            Try
                                                                                paso.Hacer(arriba)
                                                                            Catch ex As Exception
                                                                                If fallo Is Nothing Then fallo = ex
                                                                            End Try
                                                                        End Sub))
                               ElseIf Date.Now - inicio > TimeSpan.FromSeconds(20) Then
                                   ' A window nobody answers within 20 seconds is closed, so a test fails instead of hanging.
                                   Mensajes.Add("SIN RESPUESTA: " & arriba.Text & " " & Texto(arriba))
                                   inicio = Date.Now
                                   arriba.Enabled = True
                                   arriba.Close()
                               End If
                           End Sub
        Mensajes.Clear()
        t.Start()
        Try
            accion()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        If fallo IsNot Nothing Then Throw New Exception("Falló un paso", fallo)
        Assert.True(i = pasos.Length, "Pasos sin cumplir: " & (pasos.Length - i) & ". Mensajes: " & String.Join(" | ", Mensajes))
    End Sub

    ''' <summary>
    ''' A message box, answered with the button given.
    ''' </summary>
    Public Shared Function Mensaje(Optional respuesta As DialogResult = DialogResult.OK) As Paso
        Return New Paso With {.Coincide = Function(f) f.GetType().Name = "MessageBoxForm",
                              .Hacer = Sub(f)
                                           Mensajes.Add(Texto(f))
                                           f.DialogResult = respuesta
                                       End Sub}
    End Function

    ''' <summary>
    ''' A window of the type given, handed to the step.
    ''' </summary>
    Public Shared Function Ventana(Of T As Form)(hacer As Action(Of T)) As Paso
        Return New Paso With {.Coincide = Function(f) TypeOf f Is T, .Hacer = Sub(f) hacer(DirectCast(f, T))}
    End Function

    Private Shared Function Texto(f As Form) As String
        Dim campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(campo Is Nothing, "", CStr(campo.GetValue(f)))
    End Function
End Class
