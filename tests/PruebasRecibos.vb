''' <summary>Acuse de Recibo, Recibo Criptográfico y Certificado de la Firma de las cédulas marcadas.</summary>
Public Class PruebasRecibos
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own database file. Field
    ''' initializers run in declaration order, so NuevaBase saves this file's path in the settings
    ''' before the window is created.
    ''' </summary>
    Private Base As String = NuevaBase()
    Private Ventana As Btn = AbrirVentana()

    Public Sub Dispose() Implements IDisposable.Dispose
        Ventana.Dispose()
    End Sub

    ''' <summary>
    ''' Reads OpenForms again on each call and takes the last viewer. Closing the viewer at the end
    ''' of each case lets the next call find the one the next click opens.
    ''' </summary>
    Private Function Visor() As FormVisor
        Return Application.OpenForms.OfType(Of FormVisor).Last()
    End Function

    <Fact>
    Public Sub AcuseDeReciboDaAlVisorElReporteDelTipoYLasCedulasMarcadas()
        Menu(Ventana, "Ver", "Cédulas Procesadas")
        ' Each case holds the radio button, the two cédulas to mark, the expected report file and
        ' the table used in the formula. For bajas the expected formula is "
        ' {Tbl_CedulaBaja.Id_Cedula}='B-003' OR  {Tbl_CedulaBaja.Id_Cedula}='B-004'". It has a
        ' leading space and two spaces before the second brace.
        For Each Caso As String() In New String()() {New String() {"RbCedulaAltas", "A-003", "A-004", "FormatoRecibido", "Tbl_CedulaAlta"},
                                                   New String() {"RbCedulaBajas", "B-003", "B-004", "FormatoBajaRecibido", "Tbl_CedulaBaja"},
                                                   New String() {"RbCedulaTransferencia", "T-003", "T-004", "FormatoTransferenciaRecibido", "Tbl_CedulaTransferencia"}}
            Buscar(Of RadioButton)(Ventana, Caso(0)).PerformClick()
            Marcar(Ventana, Caso(1), Caso(2))
            Clic(Ventana, "BtnAcuse")
            Assert.Equal(Caso(3), Visor.Archivo)
            Assert.Equal(" {" & Caso(4) & ".Id_Cedula}='" & Caso(1) & "' OR  {" & Caso(4) & ".Id_Cedula}='" & Caso(2) & "'", Visor.SelectionFormula)
            ' The report viewer control is looked up as a TextBox. Its text must name the .rpt
            ' file and repeat the selection formula.
            Dim Texto As String = Buscar(Of TextBox)(Visor, "CrystalReportViewer1").Text
            Assert.Contains(Caso(3) & ".rpt", Texto)
            Assert.Contains(Visor.SelectionFormula, Texto)
            Visor.Close()
        Next
    End Sub

    <Fact>
    Public Sub ReciboCriptograficoMuestraElReciboDeLaFirma()
        Menu(Ventana, "Ver", "Cédulas Procesadas")
        Marcar(Ventana, "A-004")
        ' Activar comes first because PerformClick does nothing unless the button can be selected,
        ' which needs it visible and enabled.
        Activar("BtnReciboCriptografico").PerformClick()
        Assert.Equal("ReciboElectronico", Visor.Archivo)
        Assert.Equal(" {Tbl_Firmas.Id_Cedula}='A-004'", Visor.SelectionFormula)
        Visor.Close()
    End Sub

    <Fact>
    Public Sub CertificadoEscribeLaFirmaDeLaCedulaMarcada()
        Menu(Ventana, "Ver", "Cédulas Procesadas")
        ' The second id contains an apostrophe. It must come through unchanged into both the file
        ' name and the signature text.
        For Each Cedula As String In New String() {"A-003", "A'006"}
            Marcar(Ventana, Cedula)
            ' For A-003 the file is "CedulaA-003A.p7s", a path relative to the current directory.
            Dim Archivo As String = "Cedula" & Cedula & "A.p7s"
            ' Deleting first keeps a file from an earlier run from passing the assert. File.Delete
            ' does not throw when the file is missing.
            File.Delete(Archivo)
            Try
                Activar("BtnCertificado").PerformClick()
            Catch ex As ComponentModel.Win32Exception
                ' Sin un programa que abra los .p7s, Process.Start falla después de escribir el archivo.
            End Try
            Assert.Equal("MIIB-firma-" & Cedula, File.ReadAllText(Archivo))
        Next
    End Sub

    ' Los dos botones están ocultos y deshabilitados en el diseñador; la prueba los muestra.
    Private Function Activar(ByVal Nombre As String) As Button
        Dim Boton As Button = Buscar(Of Button)(Ventana, Nombre)
        Boton.Visible = True
        Boton.Enabled = True
        Return Boton
    End Function
End Class
