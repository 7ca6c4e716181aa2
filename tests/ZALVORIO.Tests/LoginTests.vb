' The login: FRM_LOGIN as HACER_LOGIN shows it, against the login database ERP_SOLDAVIO
' of the stand-in server, whose demo account is user centro, password centro (tenant 1).
Public Class LoginTests
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows FRM_LOGIN as HACER_LOGIN does, types user and password and presses Aceptar.</summary>
    Private Shared Sub Entrar(usuario As String, clave As String)
        ' The login server comes from the program's settings (src/app.config): never the vendor's host.
        Assert.StartsWith("http://127.0.0.1:", STR_SERVIDOR_LOGIN)
        LID_LOGIN = 0
        STR_TOKEN = OBTENER_TOKEN()
        ' The click runs after the handler returns, so the poll that answers its message box is free.
        Ui.OnShown(Of FRM_LOGIN)(Sub(f) f.BeginInvoke(Sub()
                                                          f.TXT_USUARIO.Text = usuario
                                                          f.TXT_CONTRASEÑA.Text = clave
                                                          f.CMD_ACEPTAR.PerformClick()
                                                          If Not f.IsDisposed Then f.CMD_SALIR.PerformClick()
                                                      End Sub))
        Ui.Run(Sub() Forms.FRM_LOGIN.ShowDialog())
    End Sub

    <Fact>
    Public Sub ElAdministradorDeLaCuentaEntraConTodosLosPermisos()
        Entrar("centro", "centro")
        Assert.Equal(1L, LID_LOGIN)
        Assert.Equal("centro", STR_USER)
        Assert.True(BLN_SEG(INT_BLNSEG.ADMIN))
        Assert.True(BLN_SEG(INT_BLNSEG.ENVIARPROMO))
        Assert.False(BLN_SEG(INT_BLNSEG.SOLOLECTURA))
    End Sub

    <Fact>
    Public Sub UnUsuarioDadoDeAltaPorElAdministradorEntraConSusPermisos()
        Entrar("centro", "centro")
        Dim usuario = "u" & Guid.NewGuid().ToString("N").Substring(0, 10)
        ' Seguridad > Nuevo, within the users the account has contracted
        Ui.OnShown(Of FRM_SEGURIDAD)(Sub(s)
                                         s.CMD_NUEVO.PerformClick()
                                         s.CMD_SALIR.PerformClick()
                                     End Sub)
        Ui.OnShown(Of FRM_SEGURIDAD_DETALLE)(Sub(f)
                                                 f.TXT_USUARIO.Text = usuario
                                                 f.TXT_PASSWORD.Text = "secreta"
                                                 f.TXT_CONFIRMAR.Text = "secreta"
                                                 f.CHK_PROVEEDORES1.Checked = False
                                                 f.CHK_SOLOLECTURA1.Checked = True
                                                 f.CMD_GUARDAR.PerformClick()
                                             End Sub)
        Ui.Run(Sub() Forms.FRM_SEGURIDAD.ShowDialog())

        Entrar(usuario, "secreta")
        ' the account keeps its room for the next run
        SQL_QUERY("UPDATE TBL_SEGURIDAD SET ELIMINADO = 1 WHERE USUARIO = '" & usuario & "'", STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
        Assert.Equal(1L, LID_LOGIN)
        Assert.Equal(usuario, STR_USER)
        Assert.False(BLN_SEG(INT_BLNSEG.ADMIN))
        Assert.False(BLN_SEG(INT_BLNSEG.PROVEEDORES))
        Assert.True(BLN_SEG(INT_BLNSEG.CLIENTES))
        Assert.True(BLN_SEG(INT_BLNSEG.SOLOLECTURA))
    End Sub

    <Fact>
    Public Sub UnaContraseñaEquivocadaOUnUsuarioVacioNoEntran()
        Ui.Messages.Clear()
        Entrar("centro", "otra")
        Assert.Equal(0L, LID_LOGIN)
        Assert.Contains("EL USUARIO O LA CONTRASEÑA NO SON CORRECTOS", Ui.Messages)

        Ui.Messages.Clear()
        Entrar("", "centro")
        Assert.Equal(0L, LID_LOGIN)
        Assert.Contains("EL CAMPO USUARIO NO PUEDE ESTAR VACÍO ... ", Ui.Messages)
    End Sub
End Class
