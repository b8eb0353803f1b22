'=============================================================================================
'//  Forma de espera en su propio hilo mientras la forma que lo usa trabaja                 ====
'//  (IniciarModal antes del proceso largo, CancelarModal al terminar o en el error)        ====
'=============================================================================================
Public Class miBackWorker

    Private thLoading As Threading.Thread
    Private modal As Form

    '// iOpcion: las formas siempre mandan 2; la forma de espera es la misma de MdiPrincipal.IniciarHilo
    Public Sub IniciarModal(iOpcion As Integer)
        If thLoading IsNot Nothing AndAlso thLoading.IsAlive Then Exit Sub
        modal = New frmIntroSistema()
        thLoading = New Threading.Thread(AddressOf MostrarModal)
        thLoading.Start()
    End Sub

    '// Se puede llamar de mas (camino normal y camino de error): sin hilo vivo no hace nada
    Public Sub CancelarModal()
        If thLoading Is Nothing OrElse Not thLoading.IsAlive Then Exit Sub
        ' Close debe correr en el hilo dueño de la ventana: se espera a que exista y se usa Invoke
        Do While Not modal.IsHandleCreated AndAlso thLoading.IsAlive
            Threading.Thread.Sleep(10)
        Loop
        If thLoading.IsAlive Then modal.Invoke(New Delegado(Sub() modal.Close()))
        thLoading.Join()
    End Sub

    Private Sub MostrarModal()
        Application.Run(modal)
    End Sub

End Class
