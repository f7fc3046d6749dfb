' Loads up to five predefined legend and message pairs from the Predefinidos table into five pairs
' of text boxes, and saves each pair back through its own button. On load the form moves to the
' top-left corner and calls CargarDatos, which queries the table and hands a non-empty result to
' PresentaDatos. All five save buttons share one handler, which picks the pair by the button's
' Tag, runs a parameterized UPDATE and turns the button green until TimerGrabar ticks. Every query
' and command goes through the shared claseBD fields.
Imports System.Windows.Forms

Public Class FormPredefinidos

    ''' <summary>
    ''' Holds state between calls: each operation sets comandoSql and listaParametros, then reads
    ''' tResp or respComando, so each result is overwritten by the next operation.
    ''' </summary>
    Private claseBD As New ClassBD
    ''' <summary>
    ''' The last save button pressed. It is Nothing until the first save, which the timer tick
    ''' relies on never happening first.
    ''' </summary>
    Private botonGrabar As Button = Nothing

    Private Sub FormPredefinidos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Left = 0
        Me.Top = 0

        CargarDatos()

    End Sub

    Private Sub CargarDatos()

        Me.Cursor = Cursors.WaitCursor

        ' Id<6 asks for the rows matching the five groups, Ids 1 to 5.
        claseBD.comandoSql = "SELECT * FROM Predefinidos WHERE Id<6"

        claseBD.tResp = claseBD.EjecutarConsulta(Nothing, claseBD.comandoSql, Nothing, Nothing, False, False)

        ' With no result or no rows, the text boxes keep their designer values and no message is
        ' shown.
        If claseBD.tResp IsNot Nothing Then
            If claseBD.tResp.Rows.Count > 0 Then
                PresentaDatos()
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PresentaDatos()

        ' Each row fills the group of its Id, the same Id that the group's button saves. A group
        ' whose Id is missing stays empty.
        For Each fila As DataRow In claseBD.tResp.Rows

            Select Case CInt(fila("Id"))
                Case 1
                    TextBoxLeyenda1.Text = CStr(fila("Leyenda"))
                    TextBoxMensaje1.Text = CStr(fila("Mensaje"))
                Case 2
                    TextBoxLeyenda2.Text = CStr(fila("Leyenda"))
                    TextBoxMensaje2.Text = CStr(fila("Mensaje"))
                Case 3
                    TextBoxLeyenda3.Text = CStr(fila("Leyenda"))
                    TextBoxMensaje3.Text = CStr(fila("Mensaje"))
                Case 4
                    TextBoxLeyenda4.Text = CStr(fila("Leyenda"))
                    TextBoxMensaje4.Text = CStr(fila("Mensaje"))
                Case 5
                    TextBoxLeyenda5.Text = CStr(fila("Leyenda"))
                    TextBoxMensaje5.Text = CStr(fila("Mensaje"))
            End Select

        Next

    End Sub

    Private Sub GrabarPredefinido(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ButtonSalvar1.Click, ButtonSalvar2.Click, ButtonSalvar3.Click, ButtonSalvar4.Click, _
    ButtonSalvar5.Click

        Me.Cursor = Cursors.WaitCursor

        ' Kept so the timer tick can restore the colour of the button that was just saved. A
        ' button still green from an earlier save is restored now.
        If botonGrabar IsNot Nothing Then botonGrabar.BackColor = Color.LightGray
        botonGrabar = DirectCast(sender, Button)

        claseBD.comandoSql = "UPDATE Predefinidos SET Leyenda=@p1,Mensaje=@p2 WHERE Id=@Id"

        ' A fresh dictionary on every save, so Add never meets keys left over from a previous
        ' save.
        claseBD.listaParametros = New Dictionary(Of String, Object)

        ' CInt of the button's Tag picks both the text boxes and the Id. Each case adds the three
        ' names the SQL expects.
        Select Case CInt(botonGrabar.Tag)

            Case 1
                claseBD.listaParametros.Add("@p1", TextBoxLeyenda1.Text)
                claseBD.listaParametros.Add("@p2", TextBoxMensaje1.Text)
                claseBD.listaParametros.Add("@Id", 1)

            Case 2
                claseBD.listaParametros.Add("@p1", TextBoxLeyenda2.Text)
                claseBD.listaParametros.Add("@p2", TextBoxMensaje2.Text)
                claseBD.listaParametros.Add("@Id", 2)

            Case 3
                claseBD.listaParametros.Add("@p1", TextBoxLeyenda3.Text)
                claseBD.listaParametros.Add("@p2", TextBoxMensaje3.Text)
                claseBD.listaParametros.Add("@Id", 3)


            Case 4
                claseBD.listaParametros.Add("@p1", TextBoxLeyenda4.Text)
                claseBD.listaParametros.Add("@p2", TextBoxMensaje4.Text)
                claseBD.listaParametros.Add("@Id", 4)

            Case 5
                claseBD.listaParametros.Add("@p1", TextBoxLeyenda5.Text)
                claseBD.listaParametros.Add("@p2", TextBoxMensaje5.Text)
                claseBD.listaParametros.Add("@Id", 5)

        End Select

        claseBD.respComando = claseBD.EjecutarComando(PCadenaConexion, _
                                                      claseBD.comandoSql, claseBD.listaParametros, False)

        ' Only a result above zero counts as success. Anything else leaves the button colour
        ' unchanged and shows the error box.
        If claseBD.respComando > 0 Then

            botonGrabar.BackColor = Color.GreenYellow
            ' The green lasts one 500 ms tick, counted again from each save.
            TimerGrabar.Enabled = False
            TimerGrabar.Enabled = True

        Else
            MsgBox("El predefinido no se ha actualizado en la base de datos.", _
                   MsgBoxStyle.Critical)
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub TimerGrabar_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerGrabar.Tick
        ' Disabling the timer first makes each tick one-shot. The grey restored here matches the
        ' colour the save handler resets to.
        TimerGrabar.Enabled = False
        botonGrabar.BackColor = Color.LightGray
    End Sub
End Class
