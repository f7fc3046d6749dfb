' Runs two SELECT queries through EjecutarConsulta, passing DsComun and the table names Puestos or
' DestinatariosPreferidos, and returns False whenever a call gives Nothing.
Option Explicit On
Option Strict On

Public Class ClaseMensajeriaUDP
    Inherits ClassBD
    Public Class Puesto
        ''' <summary>
        ''' Starts both properties as empty strings, never Nothing.
        ''' </summary>
        Public Sub New()
            NombrePC = ""
            Color = ""
        End Sub
        Public Property NombrePC As String
        Public Property Color As String
    End Class
    Public Function ObtenerPuestos() As Boolean
        comandoSql = "SELECT * FROM Puestos WHERE Activo=True"
        tResp = EjecutarConsulta(DsComun, comandoSql, "Puestos", Nothing, False, True)
        ' Only a Nothing result means failure; an empty result still returns True.
        If tResp Is Nothing Then
            Return False
        End If

        Return True
    End Function
    Public Function ObtenerDestinatariosPreferidos() As Boolean
        comandoSql = "SELECT * FROM DestinatariosPreferidos"
        tResp = EjecutarConsulta(DsComun, comandoSql, "DestinatariosPreferidos", Nothing, False, False)
        If tResp Is Nothing Then
            Return False
        End If
        Return True
    End Function
End Class
