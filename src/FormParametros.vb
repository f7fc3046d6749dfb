' Shows the shared ConfiVertical table from DsComun in an editable grid, validates each edited
' cell against the row's Tipo, and writes every pending change back through ClassBD when the
' window closes. Editing happens directly on the shared DataTable through a DataView, so the
' closing handler finds the edits with GetChanges. Mensajin drives a self-hiding status line that
' the validation and the save both use. mostrarOcultos is read only during Load, so it has to be
' set before the form is shown.
Imports System.ComponentModel

Public Class FormParametros

    ''' <summary>
    ''' When True, rows whose Grupo is '_OCULTO' are also listed; the value only takes effect at
    ''' Load time.
    ''' </summary>
    Public mostrarOcultos As Boolean = False

    ''' <summary>
    ''' Keeps FormateaGrid to a single run per form instance, even if CargaDatos is called again.
    ''' </summary>
    Private gridFormateada As Boolean = False

    Private claseBD As ClassBD = Nothing
    Private comandoSQL As String = ""
    Private listaParametros As Dictionary(Of String, Object) = Nothing
    Private tRegistros As DataTable = Nothing
    Private campos As String = "*"

    ''' <summary>
    ''' Set around CargaDatos so that binding the data source does not run cell validation while the
    ''' grid is still being filled.
    ''' </summary>
    Private evitarEvento As Boolean = False

    ' Visualizar mensajes en la última linea de la ventana
    Public Sub Mensajin(Mensaje As String, Optional Color As Boolean = True)
        ' Turning the timer off before turning it on again restarts its interval, so a new message
        ' gets its full display time instead of inheriting the previous countdown.
        TimerMensajin.Enabled = False
        LabelMensajin.Text = Mensaje
        ' True (the default) shows the text in red for errors; False shows it in green-yellow for
        ' progress or success, as the save on closing does.
        If Color Then
            LabelMensajin.ForeColor = Drawing.Color.Red
        Else
            LabelMensajin.ForeColor = Drawing.Color.GreenYellow
        End If
        LabelMensajin.Visible = True
        TimerMensajin.Enabled = True
    End Sub

    ' Parar mensajes en la última linea de la ventana
    Private Sub PararMensajin()
        TimerMensajin.Enabled = False
        LabelMensajin.Text = ""
        LabelMensajin.Visible = False
    End Sub

    ' Anular mensajin
    Private Sub TimerMensajin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMensajin.Tick
        PararMensajin()
    End Sub

    Private Sub LabelMensajin_Click(sender As Object, e As EventArgs) Handles LabelMensajin.Click
        PararMensajin()
    End Sub

    Private Sub FormParametros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centrar el formularios
        Dim Anchura As Integer = My.Computer.Screen.Bounds.Width
        Dim Altura As Integer = My.Computer.Screen.Bounds.Height
        Dim PosX As Integer = (Anchura - Me.Width) \ 2
        Dim PosY As Integer = (Altura - Me.Height) \ 2
        Me.Location = New Point(PosX, PosY)

        LabelParametroActual.Text = ""

        ' Crear clase de acceso a BD
        claseBD = New ClassBD


        ' Cargar datos en el Grid
        evitarEvento = True
        CargaDatos()
        evitarEvento = False
    End Sub

    ' Cargar datos en el Grid
    Private Function CargaDatos() As Boolean
        Dim pdView As DataView = Nothing
        If mostrarOcultos Then
            ' Both branches view the same DataTable, so edits made in the grid change DsComun's
            ' rows directly, with nothing copied.
            pdView = New DataView(DsComun.Tables("ConfiVertical"))
            pdView.Sort = "Grupo"
        Else
            pdView = New DataView(DsComun.Tables("ConfiVertical"))
            pdView.RowFilter = "Grupo<>'_OCULTO'"
            pdView.Sort = "Grupo"
        End If

        ' Enlazar el origen de datos (Dataview) con el GRID
        Dgv.DataSource = pdView

        ' Si el grid no está formateado, formatearlo
        If Not gridFormateada Then
            FormateaGrid()
        End If
        Return True
    End Function

    ' Visualiza/configura los campos a visualizar en el grid y su formateo
    Private Sub FormateaGrid()
        ' Visualizar y/o conmutar visibilidad campos Grid
        Dgv.Columns("Id").Visible = False
        Dgv.Columns("Tipo").Visible = False
        Dgv.Columns("PorDefecto").Visible = False
        Dgv.Columns("Valor2").Visible = False


        ' Dar tamaños a las columnas visibles
        Dgv.Columns("Grupo").Width = 150
        Dgv.Columns("Clave").Width = 250
        Dgv.Columns("Valor1").Width = 250
        Dgv.Columns("Comentario").Width = 300

        ' Bloquear campos
        Dgv.Columns("Grupo").ReadOnly = True
        Dgv.Columns("Clave").ReadOnly = True
        Dgv.Columns("Comentario").ReadOnly = True
        Dgv.Columns("Grupo").DefaultCellStyle.BackColor = Drawing.Color.LightSteelBlue
        Dgv.Columns("Clave").DefaultCellStyle.BackColor = Drawing.Color.LightSteelBlue
        Dgv.Columns("Comentario").DefaultCellStyle.BackColor = Drawing.Color.LightSteelBlue

        ' Señalizar grid formateada
        gridFormateada = True
    End Sub

    Private Sub Dgv_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles Dgv.CellValidating
        If Not evitarEvento Then
            Dim columnaNombre As String = ""
            Dim Tipo As String = ""
            Dim Valor As String = ""

            columnaNombre = Dgv.Columns(e.ColumnIndex).Name
            ' Tipo comes from the hidden Tipo column of the row being edited, and e.FormattedValue
            ' is the proposed text, not yet committed.
            Tipo = CStr(Dgv.CurrentRow.Cells("Tipo").Value)
            Valor = CStr(e.FormattedValue)

            ' Pedir acuse de recibo si se va a modificar la CIF (anula el código de seguridad)
            If CStr(Dgv.CurrentRow.Cells("Clave").Value) = "CIF" AndAlso CStr(Dgv.CurrentRow.Cells(columnaNombre).Value) <> Valor Then
                If (MessageBox.Show("Se informa de que un cambio en el valor del parámetro 'CIF' implica la anulación del código de activación de la aplicación." + vbCrLf + "¿Desea continuar?",
                                    "Modificación de parámetro reservado", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No) Then
                    e.Cancel = True
                    System.Windows.Forms.SendKeys.Send("{ESC}")
                    Exit Sub
                End If
            End If

            Select Case columnaNombre
                Case "Valor1"
                    If Tipo = "BOOLEAN" Then
                        ' Only the exact strings "0" and "1" pass; "true", " 1" or "01" are
                        ' rejected and the edit is reverted with Esc.
                        If Valor <> "0" And Valor <> "1" Then
                            Mensajin("SE ESPERA UN VALOR 0 (Desactivado) ó 1 (Activado)")
                            System.Windows.Forms.SendKeys.Send("{ESC}")
                            e.Cancel = True
                            Exit Sub
                        End If
                    ElseIf Tipo = "NUMERO" Then
                        ' IsNumeric parses with the current culture, so which decimal separator is
                        ' accepted depends on the machine's regional settings.
                        If Not IsNumeric(Valor) Then
                            Mensajin("SE ESPERA UN NÚMERO")
                            System.Windows.Forms.SendKeys.Send("{ESC}")
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                    ' Valor1 no pasa de 250 caracteres
                    If Valor.Length > 250 Then
                        Mensajin("SUPERADA MÁXIMA CAPACIDAD Valor1 (250 CARACTERES)")
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "Valor2"
                    If Tipo = "BOOLEAN" Then
                        If Valor <> "0" And Valor <> "1" Then
                            Mensajin("SE ESPERA UN VALOR 0 (Desactivado) ó 1 (Activado)")
                            System.Windows.Forms.SendKeys.Send("{ESC}")
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                    ' Valor2 no pasa de 50 caracteres
                    If Valor.Length > 50 Then
                        Mensajin("SUPERADA MÁXIMA CAPACIDAD VALOR2 (50 CARACTERES)")
                        e.Cancel = True
                        Exit Sub
                    End If
            End Select
        End If
    End Sub

    ' Cerrando aplicación
    Private Sub FormParametros_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim tablaChanges As DataTable
        ' Commits the cell still being edited and its row, so GetChanges sees that edit too.
        Dgv.EndEdit()
        Me.BindingContext(Dgv.DataSource).EndCurrentEdit()
        ' GetChanges returns Nothing when no row was added, modified or deleted, so the next line
        ' checks for Nothing before counting rows.
        tablaChanges = DsComun.Tables("ConfiVertical").GetChanges

        If Not tablaChanges Is Nothing AndAlso tablaChanges.Rows.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            Mensajin("ACTUALIZANDO DATOS...", False)
            comandoSQL = "SELECT * FROM ConfiVertical"
            ' The whole table is submitted with "ACTUALIZAR". If the call returns False, no
            ' confirmation is shown. In either case the status line is cleared, e.Cancel is never
            ' set, and the window closes.
            If claseBD.GrabaConjuntoRegistros("ConfiVertical", comandoSQL, Nothing, "ACTUALIZAR", True, True, False, False, False, Nothing) Then
                Mensajin("ACTUALIZACIÓN OK", False)
                MessageBox.Show("Los cambios han sido actualizados en la base de datos. Reinicie la aplicación para aplicar los cambios.", "Parámetros verticales",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            PararMensajin()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ' Mostrar la clave del parámetro a editar
    Private Sub Dgv_Click(sender As Object, e As EventArgs) Handles Dgv.Click
        ' Clave is read-only and names the parameter, so the label shows which setting a Valor1
        ' edit in the current row will change.
        LabelParametroActual.Text = Dgv.CurrentRow.Cells("Clave").Value.ToString
    End Sub

End Class
