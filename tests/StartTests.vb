Public Class StartTests
    <Fact>
    Sub FreshStartCreatesDatabasesAndStartsTrial()
        Mulai()
        Jalan(Sub()
                  Dim dbs = db.GetDatabases.AsEnumerable.Select(Function(r) CStr(r(0))).ToList
                  Assert.Contains(LCase(IdAplikasi & "_dbutama"), dbs)
                  Assert.Contains(LCase(IdAplikasi & "_dbsetting"), dbs)
                  Assert.Contains(LCase(IdAplikasi & "_dblisensi"), dbs)
                  Assert.Equal("TRIAL", Lisensi.Status)
                  Assert.Equal(CStr(MasaAktif), CStr(Lisensi.SisaTrial))
              End Sub)
    End Sub

    <Fact>
    Sub LoginRefusesWrongOrEmptyAndAcceptsTheRightPassword()
        Pesan.Clear()
        Mulai()
        Assert.False(Masuk("superadmin", "salah"))
        Assert.False(Masuk("superadmin", ""))
        Assert.Equal(2, Pesan.Count)
        Assert.True(Masuk())
        Jalan(Sub()
                  Assert.Equal("SUPERADMIN", Log.Level)
                  Assert.Equal(TulisKode2("admin"), Log.Password)
                  Assert.True(Leveling.Status("menu_master"))
                  Assert.Equal(0, Leveling.LevelIndex)
              End Sub)
    End Sub
End Class
