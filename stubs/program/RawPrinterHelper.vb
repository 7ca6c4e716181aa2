' STAND-IN de RawPrinterHelper: la impresora de tickets y su cajon no existen en esta maquina.
' Cada orden en crudo (ESC/POS) que se enviaria a la impresora se anota, en hexadecimal, en un
' fichero por impresora (<nombre>.raw.txt) de la carpeta del ajuste IMPRESORAS_RAW.
Public Class RawPrinterHelper
    Public Shared Sub OpenCashDrawer(ByVal printerName As String)
        ENVIAR(printerName, "CAJON", {&H1B, &H70, 0, &H19, &HFA}) 'ESC p 0 25 250
    End Sub

    Public Shared Sub FullCut(ByVal printerName As String)
        ENVIAR(printerName, "CORTE", {&H1D, &H56, 0}) 'GS V 0
    End Sub

    Public Shared Sub ImprimeLogo(ByVal printerName As String)
        ENVIAR(printerName, "LOGO", {&H1C, &H70, 1, 0}) 'FS p 1 0: LOGO GUARDADO EN LA IMPRESORA
    End Sub

    Private Shared Sub ENVIAR(ByVal printerName As String, ByVal STR_ORDEN As String, ByVal BYT_ORDEN As Byte())
        Try
            Dim STR_CARPETA As String = IO.Path.Combine(Application.StartupPath, My.Settings.IMPRESORAS_RAW)
            IO.Directory.CreateDirectory(STR_CARPETA)
            For Each C As Char In IO.Path.GetInvalidFileNameChars
                printerName = printerName.Replace(C, "_"c)
            Next
            IO.File.AppendAllText(IO.Path.Combine(STR_CARPETA, printerName & ".raw.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & STR_ORDEN & " " & BitConverter.ToString(BYT_ORDEN).Replace("-", " ") & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub
End Class
