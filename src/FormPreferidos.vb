' Lets the user pick which workstations are preferred recipients for the workstation in pcId. On
' load the grid columns are built, then every row of Puestos is listed with a checkbox that is
' ticked when DestinatariosPreferidos has a matching row. Saving deletes all preferred rows for
' pcId and inserts one per ticked grid row. The save button turns green or red and a timer
' restores its colour; pcId and pcNombre must be set before the form loads.
Imports System.Windows.Forms

Public Class FormPreferidos
    ''' <summary>
    ''' Used by both the load query and the save, so a value left at 0 reads and replaces the rows
    ''' stored under PuestoId 0.
    ''' </summary>
    Public pcId As Integer = 0 'Id del pc que se va a configurar
    Public pcNombre As String = "" 'Nombre del pc que se va a configurar
    Private claseBD As New ClassBD()
    Private tPreferidos As DataTable = Nothing 'Tabla para la lista de ordenadores preferidos

    Private Sub FormPreferidos_Load(sender As Object, e As EventArgs) Handles MyClass.Load
        LabelPC.Text = pcNombre

        ' The grid must be built first, because PresentarDatos writes cells by the column names
        ' Id, NombrePC and Marcado.
        GenerarGrid()
        CargarDatos()
    End Sub

    'Cargar la lista de ordenadores preferidos para el destinatario pcId
    Private Sub CargarDatos()
        Me.Cursor = Cursors.WaitCursor

        'Obtener la lista de ordenadores preferidos para el destinatario pcId
        claseBD.comandoSql = "SELECT * FROM DestinatariosPreferidos WHERE PuestoId=@p1"
        claseBD.listaParametros = New Dictionary(Of String, Object)
        claseBD.listaParametros.Add("@p1", pcId)
        ' The preferred rows are kept in tPreferidos so PresentarDatos can look up each
        ' workstation in memory, with no query per row.
        tPreferidos = claseBD.EjecutarConsulta(Nothing, claseBD.comandoSql, Nothing, claseBD.listaParametros, False, False)

        claseBD.comandoSql = "SELECT Id,NombrePC FROM Puestos"
        ' If this returns Nothing or no rows, PresentarDatos is skipped and the grid stays empty.
        claseBD.tResp = claseBD.EjecutarConsulta(Nothing, claseBD.comandoSql, Nothing, Nothing, False, False)

        If (claseBD.tResp IsNot Nothing) Then
            If claseBD.tResp.Rows.Count > 0 Then
                PresentarDatos()
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

    'Presentamos datos en la tabla de destinatarios preferidos
    Private Sub PresentarDatos()
        For Each r As DataRow In claseBD.tResp.Rows
            Dim rowIndex As Integer = 0
            Try
                rowIndex = Dgv.Rows.Add()

                Dgv.Rows(rowIndex).Cells("Id").Value = CStr(r("Id"))
                Dgv.Rows(rowIndex).Cells("NombrePC").Value = CStr(r("NombrePC"))

                If (tPreferidos IsNot Nothing) Then
                    If tPreferidos.Rows.Count > 0 Then
                        ' For a workstation with Id 7 the filter is "DestinatarioId=7"; only
                        ' exactly one match ticks the box, otherwise Marcado is left unset.
                        Dim filas() As DataRow = tPreferidos.Select("DestinatarioId=" & CStr(r("Id")))
                        If (filas IsNot Nothing) Then
                            If (filas.Count() = 1) Then 'Encontrado
                                Dgv.Rows(rowIndex).Cells("Marcado").Value = True
                            End If
                        End If
                    Else
                        Dgv.Rows(rowIndex).Cells("Marcado").Value = False
                    End If
                Else
                    Dgv.Rows(rowIndex).Cells("Marcado").Value = False
                End If
            Catch ex As Exception
                ' A failure on one row shows its message and the loop goes on; the row already
                ' added stays in the grid.
                MsgBox(ex.Message)
            End Try
        Next
    End Sub

    Private Sub GenerarGrid()
        Dgv.Columns.Add("Id", "ID")
        Dgv.Columns("Id").SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv.Columns("Id").Width = 50
        Dgv.Columns("Id").DefaultCellStyle.BackColor = Color.LightBlue
        Dgv.Columns("Id").ReadOnly = True

        Dgv.Columns.Add("NombrePC", "NOMBRE PC")
        Dgv.Columns("NombrePC").SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv.Columns("NombrePC").Width = 200
        Dgv.Columns("NombrePC").DefaultCellStyle.BackColor = Color.LightBlue
        Dgv.Columns("NombrePC").ReadOnly = True

        Dim ColCheck As New DataGridViewCheckBoxColumn
        ColCheck.Name = "Marcado"
        ColCheck.HeaderText = "Marcado"
        ColCheck.SortMode = DataGridViewColumnSortMode.NotSortable
        ColCheck.Width = 50
        ColCheck.ReadOnly = False
        Dgv.Columns.Add(ColCheck)
    End Sub

    'GRABAR CAMBIOS
    Private Sub ButtonGrabar_Click(sender As Object, e As EventArgs) Handles ButtonGrabar.Click
        Me.Cursor = Cursors.WaitCursor

        ' The saved state fully replaces the old one; if the delete returns a negative count
        ' nothing is inserted and the button colour is not changed.
        claseBD.comandoSql = "DELETE * FROM DestinatariosPreferidos WHERE PuestoId=@p1"
        claseBD.listaParametros = New Dictionary(Of String, Object)
        claseBD.listaParametros.Add("@p1", pcId)
        claseBD.respComando = claseBD.EjecutarComando(PCadenaConexion, claseBD.comandoSql, claseBD.listaParametros, False)

        If claseBD.respComando > -1 Then
            Dim hayError As Boolean = False

            For Each rowGrid As DataGridViewRow In Dgv.Rows
                ' An unset Marcado cell converts to False, so unticked and never-ticked rows are
                ' both skipped.
                If rowGrid.Cells("Marcado").Value Then
                    claseBD.comandoSql = "INSERT INTO DestinatariosPreferidos (PuestoId,DestinatarioId) VALUES (@p1,@p2)"
                    claseBD.listaParametros = New Dictionary(Of String, Object)
                    claseBD.listaParametros.Add("@p1", pcId)
                    claseBD.listaParametros.Add("@p2", CInt(rowGrid.Cells("Id").Value))
                    claseBD.respComando = claseBD.EjecutarComando(PCadenaConexion, claseBD.comandoSql, claseBD.listaParametros, False)

                    ' An insert touching fewer than one row stops the loop; earlier inserts are
                    ' kept and the deleted rows are not restored.
                    If claseBD.respComando < 1 Then
                        hayError = True
                        Exit For
                    End If
                End If
            Next

            If hayError Then
                ButtonGrabar.BackColor = Color.Red
            Else
                ButtonGrabar.BackColor = Color.GreenYellow
            End If

            'Restaurar el color del botón dentro de medio segundo
            TimerGrabar.Enabled = True
        End If

        Me.Cursor = Cursors.Default
    End Sub

    'RESTAURAR EL COLOR DEL BOTÓN GRABAR
    Private Sub TimerGrabar_Tick(sender As Object, e As EventArgs) Handles TimerGrabar.Tick
        ' The timer is disabled first so it restores the colour only once per save.
        TimerGrabar.Enabled = False
        ButtonGrabar.BackColor = Color.Gainsboro
    End Sub
End Class
