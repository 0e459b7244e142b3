Namespace Dictionary

    ''' <summary>
    ''' State of the upload of a file (DTFILE.StatusFTP) to the fleet's FTP server. NoEnviat is 0,
    ''' the default of the column. The Enviado_* names are other spellings of the same states.
    ''' </summary>
    Public Enum eStatusFTP As Integer
        NoEnviat = 0
        CuaEnviament = 1
        Enviat = 2
        ErrorEnviament = 3
        Enviado_Pendente = CuaEnviament
        Enviado_OK = Enviat
        Enviado_Error = ErrorEnviament
    End Enum

    ''' <summary>
    ''' State of the upload of a file (DTFILE.StatusFTPRemote) to the remote-download server; the
    ''' states of eStatusFTP plus the mark of a file that came from a remote download.
    ''' </summary>
    Public Enum eStatusFTPProfessionalToServerRemotas As Integer
        NoEnviat = eStatusFTP.NoEnviat
        CuaEnviament = eStatusFTP.CuaEnviament
        Enviat = eStatusFTP.Enviat
        ErrorEnviament = eStatusFTP.ErrorEnviament
        OrigenDescarregaRemota = 4
        Enviado_Pendente = CuaEnviament
        Enviado_OK = Enviat
        Enviado_Error = ErrorEnviament
        Enviado_SinAsignar = OrigenDescarregaRemota
    End Enum

    ''' <summary>
    ''' Outcome of integrating or disintegrating a file. NoInicialitzat (0) is "no outcome yet".
    ''' </summary>
    Public Enum ProcessResult As Integer
        NoInicialitzat = 0
        Successfull = 1
        Warning = 2
        Failed = 3
        Success = Successfull
        Integrado = Successfull
        Integrated = Successfull
        OK = Successfull
        Advertencia = Warning
        [Error] = Failed
        KO = Failed
    End Enum

End Namespace
