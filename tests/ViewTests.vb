' One transit database with every view and table, shared by the tests that only read it.
Public Class TransitFixture
    ''' <summary>
    ''' xUnit builds this fixture once for ViewTests and hands it to each test, so all of them read
    ''' the same database.
    ''' </summary>
    Public ReadOnly Name As String = NewTransit()

    Public Sub New()
        ' Views are created first, then each table's whole script in the order of
        ' TableTests.Scripts.
        CreateViews(Name)
        For Each table As String() In TableTests.Scripts
            NewDb().ExecuteScriptOpenCloseCn(Conn(Name), table(1))
        Next
    End Sub
End Class

Public Class ViewTests
    Implements IClassFixture(Of TransitFixture)

    Private ReadOnly transit As String

    ''' <summary>
    ''' A new ViewTests is made for each test but receives the same fixture, so no test here may
    ''' change the database.
    ''' </summary>
    Public Sub New(ByVal fixture As TransitFixture)
        transit = fixture.Name
    End Sub

    <Fact>
    Public Sub ViewsApplyTheirFilters()
        ' The expected rows are what the ERP data in ErpDb yields through each view's filters.
        Assert.Equal({"A1"}, Column(Query(transit, "SELECT ar_codart FROM artico"), "ar_codart"))
        Dim ultagg As DataTable = Query(transit, "SELECT ar_ultagg, ar_webvis FROM artico")
        Assert.Equal(New DateTime(2026, 3, 4, 9, 30, 0), CDate(ultagg.Rows(0)("ar_ultagg")))
        Dim generic As DataTable = Query(transit, "SELECT lc_codart, lc_listino, lc_prezzo, lc_ivato FROM listinig")
        Assert.Equal(1, generic.Rows.Count)
        Assert.Equal(1, CInt(generic.Rows(0)("lc_listino")))
        Assert.Equal(10.5D, CDec(generic.Rows(0)("lc_prezzo")))
        Assert.Equal({"S", "M", "L"}, Column(Query(transit, "SELECT tb_dest FROM tabtaglr"), "tb_dest"))
        Assert.Equal({"10001"}, Column(Query(transit, "SELECT an_conto FROM clienti"), "an_conto"))
        Assert.Equal({"20001"}, Column(Query(transit, "SELECT an_conto FROM fornitori"), "an_conto"))
        Assert.Equal({"10001"}, Column(Query(transit, "SELECT lc_conto FROM listinis"), "lc_conto"))
        Assert.Equal({"1"}, Column(Query(transit, "SELECT ap_magaz FROM artpro"), "ap_magaz"))
        Assert.Equal({"A1", "A3"}, Column(Query(transit, "SELECT bc_codart FROM barcode ORDER BY bc_codart"), "bc_codart"))
        Assert.Equal({"IT"}, Column(Query(transit, "SELECT tb_codstat FROM tabstat"), "tb_codstat"))
        ' For these views only the row counts are checked.
        Assert.Equal(3, Query(transit, "SELECT apt_dest FROM artprotcr").Rows.Count)
        Assert.Equal(1, Query(transit, "SELECT im_codart FROM impegni").Rows.Count)
    End Sub

    <Fact>
    Public Sub WithoutTheWebVisibilityTextsHiddenArticlesShow()
        ' Maps each filter text to the scripts that must contain it; the loop below proves each
        ' text is present, so removing it really changes those views.
        Dim places As New Dictionary(Of String, String()) From {
            {CLDECCRDB.AR_WEBVIS_1, {CLDECCRDB.LISTINI_GENERICI_SCRIPT, CLDECCRDB.LISTINI_SPECIFICI_SCRIPT, CLDECCRDB.SCONTI_SCRIPT}},
            {CLDECCRDB.AR_WEBVIS_2, {CLDECCRDB.ARTPRO_SCRIPT, CLDECCRDB.ARTPROTC_SCRIPT, CLDECCRDB.ARTICO_SCRIPT, CLDECCRDB.ARTPROTCR_SCRIPT, CLDECCRDB.SCONTI_SCRIPT, CLDECCRDB.FORNITORI_SCRIPT}},
            {CLDECCRDB.AR_WEBVIS_END_3, {CLDECCRDB.IMPEGNI_SCRIPT, CLDECCRDB.ORDINI_SCRIPT, CLDECCRDB.VENDITE_SCRIPT, CLDECCRDB.BARCODE_SCRIPT, CLDECCRDB.ARTVAL_SCRIPT}},
            {CLDECCRDB.AR_WEBVIS_END_4, {CLDECCRDB.ARTACCE_SCRIPT}},
            {CLDECCRDB.AR_WEBVIS_CAMPO, {CLDECCRDB.ARTICO_SCRIPT}}}
        For Each place In places
            For Each script As String In place.Value
                Assert.Contains(place.Key, script)
            Next
        Next
        ' A fresh database, because the shared fixture must keep the filtered views.
        Dim name As String = NewTransit()
        ' Aggregate strips every filter text from each script in turn before the view is made.
        CreateViews(name, Function(script) places.Keys.Aggregate(script, Function(s, text) s.Replace(text, "")))
        ' Without the filter, A2 shows as well, and impegni and fornitori each gain a row.
        Assert.Equal({"A1", "A2"}, Column(Query(name, "SELECT ar_codart FROM artico ORDER BY ar_codart"), "ar_codart"))
        Assert.Equal(2, Query(name, "SELECT im_codart FROM impegni").Rows.Count)
        Assert.Equal({"20001", "20002"}, Column(Query(name, "SELECT an_conto FROM fornitori ORDER BY an_conto"), "an_conto"))
    End Sub

    <Fact>
    Public Sub GetViewsInfoGivesEachViewWithItsText()
        Dim db As CLDECCRDB = NewDb()
        Dim views As DataTable = db.GetViewsInfo(Conn(transit), transit, CLDECCRDB.TABLE_SCHEMA)
        Assert.Equal(44, views.Rows.Count)
        For Each r As DataRow In views.Rows
            ' Each definition must begin with the header GetStartsWith_CreateView builds for that
            ' view's name.
            Assert.StartsWith(db.GetStartsWith_CreateView(CStr(r("name"))), CStr(r("definition")))
        Next
    End Sub

    <Fact>
    Public Sub GetTablesListGivesTheSixTablesAndNoView()
        Dim tables As DataTable = NewDb().GetTablesList(Conn(transit), transit, CLDECCRDB.TABLE_SCHEMA)
        ' Only the six tables from Scripts may appear; views must not be listed.
        Assert.Equal({"anagrax", "confx", "destdivx", "movordx", "releasex", "testordx"}, Column(tables, "TABLE_NAME").OrderBy(Function(n) n))
        ' A database name with no tables gives an empty table, not an error.
        Assert.Empty(NewDb().GetTablesList(Conn(transit), "other", CLDECCRDB.TABLE_SCHEMA).Rows)
    End Sub

End Class

''' <summary>
''' Uses its own database because it deletes views.
''' </summary>
Public Class DropViewTests

    <Fact>
    Public Sub EliminaVistaAndDropViewRemoveAView()
        Dim name As String = NewTransit()
        Dim db As CLDECCRDB = NewDb()
        ' Only two views are made, with the placeholder replaced as in CreateViews.
        db.ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.TABCIVA_SCRIPT.Replace(CLDECCRDB.DATABASE_NAME_PLACEHOLDER, ErpDb))
        db.ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.TABLING_SCRIPT.Replace(CLDECCRDB.DATABASE_NAME_PLACEHOLDER, ErpDb))
        ' EliminaVista takes a schema argument and DropView does not; each returns True once the
        ' view is gone.
        Assert.True(db.EliminaVista(Conn(name), "tabciva", CLDECCRDB.TABLE_SCHEMA))
        Assert.True(db.DropView(Conn(name), "tabling"))
        ' After both drops no view is left in the database.
        Assert.Empty(db.GetViewsInfo(Conn(name), name, CLDECCRDB.TABLE_SCHEMA).Rows)
        ' Dropping again fails, and the message shows the SQL sent, with DropView using schema
        ' dbo.
        Assert.Contains("DROP VIEW [dbo].[tabling]", Assert.Throws(Of NTSException)(Function() db.DropView(Conn(name), "tabling")).Message)
        ' EliminaVista given "dbo" builds the same qualified name as DropView.
        Assert.Contains("DROP VIEW [dbo].[tabciva]", Assert.Throws(Of NTSException)(Function() db.EliminaVista(Conn(name), "tabciva", "dbo")).Message)
    End Sub

End Class
