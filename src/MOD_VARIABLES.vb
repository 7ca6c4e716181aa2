Module MOD_VARIABLES

    Public LID_IVA_DEFECTO As Long = 0
    Public LID_PRIMER_CLIENTE As Long = 0
    Public LID_ACTIVIDAD As Long = 0
    Public LID_EMPLEADO As Long = 1
    Public LID_NUMERO_EMPLEADOS As Long = 1
    Public STR_VERSION As String = "2017.01.04"


    'Defincion de Conexiones
    Public Const STR_BD_LOGIN As String = "ERP_SOLDAVIO"
    Public ReadOnly STR_SERVIDOR_LOGIN As String = My.Settings.SERVIDOR_LOGIN
    Public LID_LOGIN As Long = 0
    Public STR_USER As String = ""
    Public STR_TOKEN As String = ""
    Public STR_BD As String = ""
    Public STR_SERVIDOR As String = ""
    Public LID_CONEXION As Long = 0

    'Simbolo Moneda
    Public SIMBOLO As String = "€"

    'Variables de Impresoras

    Public STR_IMPRESORA As String = ""
    Public STR_TICKET_A4 As String = ""
    Public STR_COPIAS As String = ""
    Public STR_LINEAS As String = ""
    Public STR_CAJON As String = ""
    Public STR_IMPRIMIR_TICKET As String = ""
    Public STR_CORTAR As String = ""
    Public STR_IMPRIMIR_LOGO As String = ""
    Public STR_MOSTRAR As String = ""
    Public NombreDeLaFuente As String = "Lucida Console"
    Public TamanoDeLaFuente As Integer = 8
    Public LNG_CREDITO As Long = 0
    'Variables para los Envios de SMS
    Public INT_TIPO_SMS As Integer = 1

    Public STR_REMITENTE_SMS As String = ""

    Public STR_USUARIO_SMS As String = ""
    Public STR_PASSWORD_SMS As String = ""

    'Puerta Blanca
    Public STR_TOKEN_SMS_PB As String = ""
    Public STR_DEVICE_SMS_PB As String = ""
    Public STR_USER_SMS_PB As String = ""

    Public STR_USUARIO_EMAIL As String = ""
    Public STR_PASSWORD_EMAIL As String = ""


    'VARIABLES GLOBALES PARA ACCEDER AL LISTADO DE CLIENTES EN LA BASE DE DATOS
    Public LID_GRUPO As Long = 0
    ''' <summary>
    ''' This stays Nothing until something assigns it, so check it before use.
    ''' </summary>
    Public DT_CLIENTES As DataTable

    ' variables que guardan la lista de las referencias para rellenarla con autocompletar
    Public BLN_REFERENCIAS As Boolean = False
    Public BLN_CLIENTES As Boolean = False
    Public BLN_DIETARIO As Boolean = False
    Public BLN_PUNTOS As Boolean = False
    Public BLN_IMPRIMIR_PUNTOS As Boolean = False
    Public LNG_VALIDEZ As Long = 0

    'POSICIONES DE LAS SEGURIDADES, DE LA 0 A LA 32
    'SE ACCEDE A ELLAS DESDE EL ENUMERADO INT_BLNSEG
    Public BLN_SEG(INT_BLNSEG.ENVIARPROMO) As Boolean

    Public LISTA_REFERENCIAS As AutoCompleteStringCollection
    Public DT_REFERENCIAS As DataTable

    Public SyncProgressBarMax As Integer = 21
    ''' <summary>
    ''' Each value is an index into BLN_SEG. That array is declared with an upper bound of 32, so it
    ''' holds 33 flags, 0 to 32. A new value above 32 needs a larger bound or it will index out of
    ''' range.
    ''' </summary>
    Enum INT_BLNSEG
        ADMIN = 0
        DIETARIO = 1
        CLIENTES = 2
        PROVEEDORES = 3
        REFERENCIAS = 4
        STOCK = 5
        AUXILIARES = 6
        CONFIGSMS = 7
        ENVIARCUMPLE = 8
        ENVIARCITAS = 9
        PUNTOS = 10
        VENTACRUZADA = 11
        PEDIDOS = 12
        FACPROVEEDOR = 13
        VENCIMIENTOS = 14
        DATOSEMPRESA = 15
        CONFIGIMPRESORA = 16
        PRESUPUESTOS = 17
        TICKETS = 18
        FACTURAS = 19
        DEUDAS = 20
        GASTOS = 21
        TOTALCAJA = 22
        LISTADOS = 23
        RENDIMIENTO = 24
        ANALISIS = 25
        OCULTARPVC = 26
        SOLOLECTURA = 27
        ELIMINARADMIN = 28
        CAJA2FECHAS = 29
        VERSOLOHOY = 30
        DATOSCLIENTES = 31
        ENVIARPROMO = 32

    End Enum
    'VARIABLES PUBLICAS PARAS ACCIONES PODER USARLAS EN TODOS LOS PROYECTOS
    Enum INT_ACCIONES
        ''' <summary>
        ''' Starting at 1 means an unset Integer (0) matches neither action.
        ''' </summary>
        MODIFICAR = 1
        AÑADIR = 2
    End Enum

    'enumerado para el envio de cierto texto num->DIA_SEMANA(2)
    'para enviarle el literal del dia MARTES al correo directamente
    Enum DIA_SEMANA
        ''' <summary>
        ''' Values run 1 to 7, with DOMINGO = 7. .NET DayOfWeek uses Sunday = 0, so a DayOfWeek
        ''' value cannot be cast straight to this enum.
        ''' </summary>
        LUNES = 1
        MARTES
        MIERCOLES
        JUEVES
        VIERNES
        SABADO
        DOMINGO
    End Enum

    Enum INT_FORMATOS
        ''' <summary>
        ''' Later members number on implicitly (NUMERO = 2 through BOOLEANO = 10). Inserting or
        ''' reordering members shifts every stored value after it.
        ''' </summary>
        FECHA_CORTA = 1
        NUMERO
        MONEDA
        PORCENTAJE
        HORA
        TEXTO
        ENTERO
        UNIDADES
        FECHA_COMPLETA
        BOOLEANO
    End Enum

    'TIPOS DE ENVIO DE SMS, GUARDADOS EN TBL_AUX_SMS.TIPO_ENVIO (INT_TIPO_SMS)
    Enum TIPO_SMS
        PUSHBULLET = 0
        PREMIUM = 1
        GRATUITO = 2
        EMAIL = 3
    End Enum


End Module
