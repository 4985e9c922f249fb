Imports System.Threading

Module Thred_Operacao
    ''' <summary>
    ''' While True, the waiting thread keeps reopening AguardeTherd; setting it to False lets the
    ''' loop end once the dialog closes.
    ''' </summary>
    Friend ParaThread As Boolean = False
    Friend ContinuarThread As Boolean
    ''' <summary>
    ''' Runs on the thread started by TelaEspera: while ParaThread stays True it opens AguardeTherd
    ''' modally whenever none is open, then sleeps a second before checking again. An exception
    ''' clears ParaThread.
    ''' </summary>
    Public Function Para_e_Continuar_thread(legend As String)

        Try
            While ParaThread = True


                If ParaThread = False Then
                    Exit While
                End If

                If Application.OpenForms.OfType(Of AguardeTherd).Count() <= 0 Then
                    Using KK As New AguardeTherd
                        KK.ShowDialog()
                    End Using
                    System.Threading.Thread.Sleep(1000)
                End If


            End While

            AguardeTherd.Dispose()
            AguardeTherd.Close()

        Catch ex As Exception
            ParaThread = False

        End Try


    End Function
    ' 8 . inicializadores Ou seja, Não vai esperar o anterior ser finalizado
    Public Sub TelaEspera()
        ' ParaThread is set before Start so the loop sees True at once; as a background thread it
        ' does not keep the application alive on exit.
        Dim Spool_Impresao As New Thread(AddressOf Para_e_Continuar_thread)
        Spool_Impresao.IsBackground = True
        ParaThread = True
        Spool_Impresao.Start()
    End Sub
End Module
