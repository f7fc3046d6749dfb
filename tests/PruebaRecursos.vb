''' <summary>
''' Checks that forms load their embedded resources. These are the icons of the assistant and login
''' forms, the version label and image of the about box, the missing-engine notice, and the blinking
''' icon of the main window.
''' </summary>
Public Class PruebaRecursos

    <Fact>
    Public Sub LasVentanasConRecursosAbren()
        PrepararDatos()
        ' Both forms are built in first-run mode after a fresh configuration load, the same state
        ' the assistant tests use.
        primeraVez = True
        PConfiguracion = New ClassConfiguracion
        For Each frm As Form In {New FormPrimera, New FrmClave}
            frm.Show()
            Assert.NotNull(frm.Icon)
            frm.Close()
        Next
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraLaVersionYFaltaMotorSuAviso()
        Using acerca As New FormAcercaDe
            acerca.Show()
            Dim fecha As Date = IO.File.GetLastWriteTime(Application.ExecutablePath)
            ' The version label is built from the executable's last write time as two-digit year,
            ' month and day, so the expectation is recomputed the same way instead of being fixed.
            Assert.Equal(String.Format("Ver.: {0:yy}.{1}.{2}", fecha, fecha.Month, fecha.Day), acerca.LabVer.Text)
            Assert.NotEqual("", acerca.Label2.Text)
            Assert.NotNull(acerca.PictureBox1.Image)
            acerca.BtnAceptar.PerformClick()
            Assert.False(acerca.Visible)
        End Using
        Using motor As New FormFaltaMotor
            motor.Show()
            Assert.Contains("motor de bases de datos Access", motor.Label1.Text)
            Assert.NotNull(motor.PictureBox1.Image)
            motor.Button2.PerformClick()
            Assert.False(motor.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ElParpadeoAlternaIconRedEIconGreen()
        PrepararPuestos()
        Using v As New Ventana
            Dim vistos As New HashSet(Of Integer)
            v.Frm.Timer500ms.Start()
            Assert.True(Esperar(Function()
                                    ' Each call samples the centre pixel of the window icon; the
                                    ' test passes once both the red and the lime colour have been
                                    ' seen within the limit of 5 given to Esperar.
                                    vistos.Add(v.Frm.Icon.ToBitmap().GetPixel(8, 8).ToArgb())
                                    Return vistos.Contains(Color.Red.ToArgb()) AndAlso vistos.Contains(Color.Lime.ToArgb())
                                End Function, 5))
        End Using
    End Sub

End Class
