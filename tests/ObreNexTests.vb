Imports System.Data.SqlClient

''' <summary>
''' The data classes' own rules, on the database AS of the SQL Server stand-in.
''' </summary>
Public Class ObreNexTests
    Sub New()
        Base.Preparar()
    End Sub

    <Fact>
    Sub Comprobantes_numeran_REGISTRO_desde_el_mayor_mas_uno()
        Dim primero, segundo As Integer
        ' EnTransaccion hands the lambda a transaction and commits it unless passed False; both
        ' inserts share it.
        Base.EnTransaccion(Sub(trs)
                          ' INSERT returns the REGISTRO it assigned; if the first gets 41, the
                          ' second must get 42.
                          primero = oCOMPROBANTES.INSERT(trs, 900, #12/1/2024#, 1, "UNO", "", 0, "")
                          segundo = oCOMPROBANTES.INSERT(trs, 901, #12/1/2024#, 1, "UNO", "", 0, "")
                      End Sub)
        Assert.Equal(primero + 1, segundo)
        Assert.Equal(1, oCOMPROBANTES.SELECT_COUNT(segundo))
        ' The second voucher, numbered 901, is still stored at this point, so the maximum cannot
        ' be lower.
        Assert.True(oCOMPROBANTES.SELECT_MAX_NUMERO() >= 901)
        Base.EnTransaccion(Sub(trs)
                          oCOMPROBANTES.DELETE(trs, primero)
                          oCOMPROBANTES.DELETE(trs, segundo)
                      End Sub)
        Assert.Equal(0, oCOMPROBANTES.SELECT_COUNT(segundo))
    End Sub

    <Fact>
    Sub Personas_se_encuentran_por_tipo_y_numero_de_documento()
        Dim numero As Integer
        Base.EnTransaccion(Sub(trs) numero = oTABLA_PERSONAS.INSERT(trs, "PEREZ", "ANA", mTIPOS.TiposDocumentoENUM.DNI, "30111222", #3/5/1990#, mTIPOS.TiposSexoENUM.Femenino, "", "", ""))
        Assert.Equal(numero, oTABLA_PERSONAS.SELECT_NUMERO(mTIPOS.TiposDocumentoENUM.DNI, "30111222"))
        ' The same number under LE matches nothing, and a miss comes back as 0 rather than an
        ' error.
        Assert.Equal(0, oTABLA_PERSONAS.SELECT_NUMERO(mTIPOS.TiposDocumentoENUM.LE, "30111222"))
        ' The name is returned as surname, comma, given name.
        Assert.Equal("PEREZ, ANA", oTABLA_PERSONAS.SELECT_NOMBRE(numero))
        Base.EnTransaccion(Sub(trs) oTABLA_PERSONAS.DELETE(trs, numero))
        Assert.False(oTABLA_PERSONAS.EXISTE(numero))
    End Sub

    <Fact>
    Sub Una_clave_repetida_falla_y_una_transaccion_deshecha_no_deja_nada()
        Base.EnTransaccion(Sub(trs) oTABLA_RUBROS.INSERT(trs, 801, "REPETIDO"))
        ' The repeated key surfaces as a SqlException out of EnTransaccion and leaves the first
        ' row untouched.
        Assert.Throws(Of SqlException)(Sub() Base.EnTransaccion(Sub(trs) oTABLA_RUBROS.INSERT(trs, 801, "OTRO")))
        Assert.Equal("REPETIDO", oTABLA_RUBROS.SELECT_DESCRIPCION(801))

        Base.EnTransaccion(Sub(trs)
                          oTABLA_RUBROS.INSERT(trs, 802, "DESHECHO")
                          oTABLA_RUBROS.DELETE(trs, 801)
                          oSEGURIDAD_MODULOS.DELETE_SEGURIDAD_MODULOS(trs, "AS", "SEGURIDAD", "ADMINISTRACION")
                      End Sub, False)
        Assert.False(oTABLA_RUBROS.EXISTE(802))
        Assert.True(oSEGURIDAD_PERMISOS.EXISTE("SUPERVISORES", "AS", "SEGURIDAD", "ADMINISTRACION"))
        Assert.True(oTABLA_RUBROS.EXISTE(801))
        ' Removes 801 so the next run can insert it again.
        Base.EnTransaccion(Sub(trs) oTABLA_RUBROS.DELETE(trs, 801))
    End Sub
End Class
