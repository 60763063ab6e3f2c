Public Class DatabaseTests

    ' A fresh data folder gets GESTIONFLOTTE.FDB made from the schema; a vehicle written by
    ' ExecuteQuery gets its key from the database and is read back by RetUneValeurDBase and
    ' LectureFBReader, flags at their defaults.
    <Fact>
    Public Sub UnVehiculeEcritEstReluDeLaBase()
        Dim sDossier As String = NouvelleBase()
        Try
            Assert.True(File.Exists(Path.Combine(sDossier, "GESTIONFLOTTE.FDB")))

            ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele) VALUES ('T-01', 'Renault', 'Kangoo')")
            Dim sNoSeq As String = RetUneValeurDBase("MAX(veNoSeq)", "Vehicules", "", "INT", False)
            Assert.NotEqual("0", sNoSeq)
            Assert.Equal("Kangoo", RetUneValeurDBase("veModele", "Vehicules", "WHERE veNoSeq = " & sNoSeq))

            Dim Reader As Object = Nothing ' (System.Data.OleDb.OleDbDataReader : le nom est ambigu hors du programme)
            LectureFBReader(Reader, "SELECT veNumero2, veInactif, veLectureOdometreEn FROM Vehicules WHERE veNoSeq = " & sNoSeq)
            Assert.True(Reader.Read())
            Assert.Equal("T-01", Reader.GetString(0))
            Assert.Equal(0, CInt(Reader.GetValue(1)))
            Assert.Equal(1, CInt(Reader.GetValue(2)))
            Reader.Close()

            ' ReglesCompil holds its one row from the start.
            Assert.Equal("1", RetUneValeurDBase("COUNT(*)", "ReglesCompil", "", "INT"))
        Finally
            FermetureDBase()
        End Try
    End Sub

End Class
