Imports System.Data.SqlClient
Imports SytaVan.CLN__STD


Partial Public Class CLDECCRDB
    Inherits CLD__BASE

#Region " Constants "

    ''' <summary>
    ''' This class holds the SQL text only; the T-SQL runs wherever the caller sends it. The
    ''' dictionary keys are plain strings, so their text must match wherever the same dictionary is
    ''' filled or read.
    ''' </summary>
    Public Const DICT_KEY_DB_SQLCONN As String = "DatabaseSqlConn"
    ''' <summary>
    ''' InsertIntoReleasex reads the connection, article-flag and company keys and never this one,
    ''' so its dictionary may carry this entry or leave it out. GetTablesList and GetViewsInfo take
    ''' the database name as a plain argument instead of through a dictionary.
    ''' </summary>
    Public Const DICT_KEY_DB_NAME As String = "DatabaseName"
    ''' <summary>
    ''' This key and DICT_KEY_SOLO_DITTA carry the same two settings that releasex stores as
    ''' rel_soloartvis and rel_soloditta.
    ''' </summary>
    Public Const DICT_KEY_SOLO_ARTICOLI As String = "SoloArticoliVisibiliDaECommerce"
    ''' <summary>
    ''' InsertIntoReleasex passes this value through CStrSQL into rel_soloditta, a varchar(12)
    ''' column, the same width as codditt. Under the default ANSI settings, a value longer than 12
    ''' characters stops the INSERT with a truncation error; it is not stored shortened. The
    ''' companion DICT_KEY_SOLO_ARTICOLI value goes through CBool: True is written as -1 and False
    ''' as 0, the only two values CK_releasex_rel_soloartvis admits.
    ''' </summary>
    Public Const DICT_KEY_SOLO_DITTA As String = "SoloDitta"
    ''' <summary>
    ''' This key and DICT_KEY_REL_MAJOR name the two parts of the schema version that releasex
    ''' stores as rel_minor and rel_major.
    ''' </summary>
    Public Const DICT_KEY_REL_MINOR As String = "REL_MINOR"
    ''' <summary>
    ''' InsertIntoReleasex, GetSQL_InsertDefaultsIntoReleasex and
    ''' GetSQL_UpdateReleasexAllUltimaVersione write the literals 1 and 4 rather than values read
    ''' under these keys, so raising the version means editing those three methods. Both releasex
    ''' columns are smallint, so a part above 32767 does not fit. Because (rel_major, rel_minor) is
    ''' the primary key, inserting a pair that is already present fails. VERS_1_2_DROP_CONSTRAINT
    ''' moves the existing row with an UPDATE instead.
    ''' </summary>
    Public Const DICT_KEY_REL_MAJOR As String = "REL_MAJOR"

    ''' <summary>
    ''' All scripts write [dbo] or dbo. literally, so this value and the script text must agree.
    ''' </summary>
    Public Const TABLE_SCHEMA As String = "dbo"
    ''' <summary>
    ''' Every view script reads its source as X_DATABASE_X.dbo.&lt;table&gt;. They spell this text
    ''' literally rather than through this constant, so the two must stay identical for a text
    ''' replacement to reach every reference. The views are created in dbo of the database the
    ''' connection is on, and most of them reuse the source table's name (artico, sconti, tabmaga,
    ''' destdiv and others). The replacement therefore has to name a different database; in the same
    ''' database, CREATE VIEW would find an object with that name already there. The placeholder
    ''' carries no brackets, so a database name that is not a regular identifier, for example one
    ''' with spaces, would need the brackets in the replacement value itself.
    ''' </summary>
    Public Const DATABASE_NAME_PLACEHOLDER As String = "X_DATABASE_X"

    ''' <summary>
    ''' This text occurs verbatim, trailing space included, in LISTINI_GENERICI_SCRIPT,
    ''' LISTINI_SPECIFICI_SCRIPT and SCONTI_SCRIPT. A search for it in those scripts matches only
    ''' while each copy agrees character for character, so spacing changes must be made on both
    ''' sides.
    ''' </summary>
    Public Const AR_WEBVIS_1 As String = "AND COALESCE(artico.ar_webvis, 'S')='S' "
    ''' <summary>
    ''' This text occurs in ARTPRO_SCRIPT, ARTPROTC_SCRIPT, ARTICO_SCRIPT and all 24 branches of
    ''' ARTPROTCR_SCRIPT. It also occurs inside the subqueries of SCONTI_SCRIPT and
    ''' FORNITORI_SCRIPT, so a global replacement in those two scripts also changes the
    ''' article-class and supplier lists. The space after the closing quote is part of the match.
    ''' </summary>
    Public Const AR_WEBVIS_2 As String = "AND ar_webvis='S' "
    ''' <summary>
    ''' This text is the whole final clause of IMPEGNI_SCRIPT, ORDINI_SCRIPT, VENDITE_SCRIPT,
    ''' BARCODE_SCRIPT and ARTVAL_SCRIPT, with spaces around '='. ARTICO_SCRIPT and ARTPRO_SCRIPT
    ''' write ar_webvis='S' without spaces and do not contain it. Without this clause those five
    ''' scripts still parse, because none of them has another WHERE.
    ''' </summary>
    Public Const AR_WEBVIS_END_3 As String = "WHERE ar_webvis = 'S'"
    ''' <summary>
    ''' This text is the complete WHERE of ARTACCE_SCRIPT and depends on the aliases articoP and
    ''' articoS used there. Renaming either alias breaks the match.
    ''' </summary>
    Public Const AR_WEBVIS_END_4 As String = "WHERE articoP.ar_webvis = 'S' AND articoS.ar_webvis = 'S'"
    ''' <summary>
    ''' This text is concatenated into ARTICO_SCRIPT between "AS ar_coddire " and "FROM", which
    ''' makes ar_webvis the last column of the artico view. The leading comma belongs to this
    ''' constant, so the select list stays valid with or without it.
    ''' </summary>
    Public Const AR_WEBVIS_CAMPO As String = ", ar_webvis "


#Region " VIEWS creation scripts "

    ''' <summary>
    ''' A CREATE VIEW must be the only statement in its batch, so every view script here is a single
    ''' statement with no GO and is run on its own. This view keeps generic price-list rows only:
    ''' lc_tipo blank, lc_perqta 1, and the other listed codes at zero or blank. The LEFT JOIN to
    ''' tablist behaves like an inner join, because COALESCE(tb_webvis, 'N') rejects rows with no
    ''' matching price list. The COALESCE on artico defaults to 'S', which keeps price rows whose
    ''' lc_codart matches no article. lc_ivato and lc_deslist come from the price list header, not
    ''' from listini.
    ''' </summary>
    Public Const LISTINI_GENERICI_SCRIPT As String = _
        "CREATE VIEW [dbo].[listinig] AS " + _
        "SELECT listini.codditt, lc_codart, lc_listino, lc_unmis, lc_datagg, lc_datscad, lc_daquant, lc_aquant, lc_prezzo, lc_netto, lc_codtpro, lc_ultagg, tablist.tb_ivato AS lc_ivato, tablist.tb_deslist AS lc_deslist " + _
        "FROM X_DATABASE_X.dbo.listini " + _
        "LEFT JOIN X_DATABASE_X.dbo.artico ON listini.codditt = artico.codditt AND listini.lc_codart = artico.ar_codart " + _
        "LEFT JOIN X_DATABASE_X.dbo.tablist ON listini.codditt = tablist.codditt AND listini.lc_listino = tablist.tb_codlist " + _
        "WHERE COALESCE(tablist.tb_webvis, 'N')='S' AND COALESCE(artico.ar_webvis, 'S')='S' AND lc_tipo=' ' AND lc_codlavo=0 AND lc_codvalu=0 AND lc_fase=0 AND lc_perqta=1 AND lc_codcas=' ' AND lc_conto=0"
    ''' <summary>
    ''' This view keeps customer-specific price rows: lc_tipo 'C', lc_listino 0, lc_coddest 0, and
    ''' the other codes as in the generic view. lc_ivato is the constant 'S' on every row, so its
    ''' column set lines up with listinig, except that lc_conto takes the place of lc_listino. A row
    ''' whose lc_conto or lc_codart has no match in anagra or artico is kept, because both COALESCE
    ''' calls default to 'S'. The clienti view, by contrast, drops customers whose an_webvis is
    ''' null.
    ''' </summary>
    Public Const LISTINI_SPECIFICI_SCRIPT As String = _
       "CREATE VIEW [dbo].[listinis] AS " + _
       "SELECT listini.codditt, lc_codart, lc_conto, lc_unmis, lc_datagg, lc_datscad, lc_daquant, lc_aquant, lc_prezzo, lc_netto, lc_codtpro, lc_ultagg, 'S' AS lc_ivato " + _
       "FROM X_DATABASE_X.dbo.listini " + _
       "LEFT JOIN X_DATABASE_X.dbo.artico ON listini.codditt = artico.codditt AND listini.lc_codart = artico.ar_codart " + _
       "LEFT JOIN X_DATABASE_X.dbo.anagra ON listini.codditt = anagra.codditt AND listini.lc_conto = anagra.an_conto " + _
       "WHERE  COALESCE(anagra.an_webvis, 'S')='S' AND COALESCE(artico.ar_webvis, 'S')='S' AND lc_tipo='C' AND lc_codlavo=0 AND lc_codvalu=0 AND lc_fase=0 AND lc_perqta=1 AND lc_codcas=' ' AND lc_listino=0 AND lc_coddest=0"
    ''' <summary>
    ''' A discount row passes when each class field is either 0 or a class code that some
    ''' web-visible article or account actually uses. The GROUP BY inside IN only removes repeats
    ''' and does not change which rows match. The LEFT JOINs and the 'S' and 'C' COALESCE defaults
    ''' keep rows whose so_codart or so_conto matches nothing, such as rows set by class only. When
    ''' an account does match, it must be a visible customer. so_fase and so_coddest must be 0.
    ''' </summary>
    Public Const SCONTI_SCRIPT As String = _
        "CREATE VIEW [dbo].[sconti] AS " + _
        "SELECT sconti.codditt, so_codart, so_conto, so_clscar, so_clscan, so_datagg, so_datscad, so_daquant, so_aquant, so_scont1, so_scont2, so_scont3, so_scont4, so_scont5, so_scont6, so_codtpro, so_ultagg " + _
        "FROM X_DATABASE_X.dbo.sconti " + _
        "LEFT JOIN X_DATABASE_X.dbo.artico ON sconti.codditt = artico.codditt AND sconti.so_codart = artico.ar_codart " + _
        "LEFT JOIN X_DATABASE_X.dbo.anagra ON sconti.codditt = anagra.codditt AND sconti.so_conto = anagra.an_conto " + _
        "WHERE (so_clscar=0 OR so_clscar IN ( SELECT ar_clascon FROM X_DATABASE_X.dbo.artico WHERE ar_clascon<>0 AND ar_webvis='S'  GROUP BY ar_clascon)) " + _
                "AND(so_clscan=0 OR so_clscan IN ( SELECT an_clascon FROM X_DATABASE_X.dbo.anagra WHERE an_clascon<>0 AND an_webvis='S' GROUP BY an_clascon)) AND COALESCE(anagra.an_webvis, 'S')='S' AND COALESCE(artico.ar_webvis, 'S')='S' AND COALESCE(anagra.an_tipo, 'C')='C' AND so_fase=0 AND so_coddest=0"
    ''' <summary>
    ''' The INNER JOINs drop stock rows whose article or warehouse has no row in the source
    ''' database. Stock is kept only for warehouses with tb_webvis 'S', the same test as the tabmaga
    ''' view. The article filter matches the artico view, so each artpro row refers to an article
    ''' and a warehouse that those two views also list for the same codditt.
    ''' </summary>
    Public Const ARTPRO_SCRIPT As String = _
        "CREATE VIEW [dbo].[artpro] AS " + _
        "SELECT artpro.codditt, ap_codart, ap_magaz, ap_esist, ap_ordin, ap_impeg, ap_prenot " + _
        "FROM X_DATABASE_X.dbo.artpro " + _
        "INNER JOIN X_DATABASE_X.dbo.artico ON artpro.codditt = artico.codditt AND artpro.ap_codart = artico.ar_codart " + _
        "INNER JOIN X_DATABASE_X.dbo.tabmaga ON artpro.codditt = tabmaga.codditt AND artpro.ap_magaz = tabmaga.tb_codmaga " + _
        "WHERE tb_webvis = 'S' AND ar_webvis='S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N' " + _
                " AND ar_gesfasi = 'N' AND ar_flgift = 'N' "
    ''' <summary>
    ''' This view applies the same warehouse and article filters as ARTPRO_SCRIPT. The NN suffix of
    ''' each apt_* column is a size slot; its label is tb_destNN in the article's tabtagl row, and
    ''' ARTPROTCR_SCRIPT pairs the two per row.
    ''' </summary>
    Public Const ARTPROTC_SCRIPT As String = _
     "CREATE VIEW [dbo].[artprotc] AS " + _
     "SELECT artprotc.codditt, apt_codart, apt_magaz, apt_esist01, apt_esist02, apt_esist03, apt_esist04, apt_esist05, apt_esist06, apt_esist07, apt_esist08, apt_esist09, apt_esist10, apt_esist11, apt_esist12, apt_esist13, apt_esist14, apt_esist15, apt_esist16, apt_esist17, apt_esist18, apt_esist19, apt_esist20, apt_esist21, apt_esist22, apt_esist23, apt_esist24, apt_ordin01, apt_ordin02, apt_ordin03, apt_ordin04, apt_ordin05, apt_ordin06, apt_ordin07, apt_ordin08, apt_ordin09, apt_ordin10, apt_ordin11, apt_ordin12, apt_ordin13, apt_ordin14, apt_ordin15, apt_ordin16, apt_ordin17, apt_ordin18, apt_ordin19, apt_ordin20, apt_ordin21, apt_ordin22, apt_ordin23, apt_ordin24, apt_impeg01, apt_impeg02, apt_impeg03, apt_impeg04, apt_impeg05, apt_impeg06, apt_impeg07, apt_impeg08, apt_impeg09, apt_impeg10, apt_impeg11, apt_impeg12, apt_impeg13, apt_impeg14, apt_impeg15, apt_impeg16, apt_impeg17, apt_impeg18, apt_impeg19, apt_impeg20, apt_impeg21, apt_impeg22, apt_impeg23, apt_impeg24, apt_prenot01, apt_prenot02, apt_prenot03, apt_prenot04, apt_prenot05, apt_prenot06, apt_prenot07, apt_prenot08, apt_prenot09, apt_prenot10, apt_prenot11, apt_prenot12, apt_prenot13, apt_prenot14, apt_prenot15, apt_prenot16, apt_prenot17, apt_prenot18, apt_prenot19, apt_prenot20, apt_prenot21, apt_prenot22, apt_prenot23, apt_prenot24 " + _
     "FROM X_DATABASE_X.dbo.artprotc " + _
     "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
     "INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga " + _
     "WHERE tb_webvis = 'S' AND ar_webvis='S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N' " + _
             " AND ar_gesfasi = 'N' AND ar_flgift = 'N' "

    ''' <summary>
    ''' This view lists every size table with its 24 slot labels, unfiltered, including tables used
    ''' only by hidden articles. The slot number NN matches the NN of the apt_* columns in artprotc.
    ''' </summary>
    Public Const TABTAGL_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabtagl] AS " + _
        "SELECT codditt, tb_codtagl, tb_destagl,tb_dest01, tb_dest02, tb_dest03, tb_dest04, tb_dest05, tb_dest06, tb_dest07, tb_dest08, tb_dest09, tb_dest10, tb_dest11, tb_dest12, tb_dest13, tb_dest14, tb_dest15, tb_dest16, tb_dest17, tb_dest18, tb_dest19, tb_dest20, tb_dest21, tb_dest22, tb_dest23, tb_dest24 " + _
        "FROM X_DATABASE_X.dbo.tabtagl"
    ''' <summary>
    ''' This view keeps customers with an_webvis exactly 'S', so a null an_webvis hides the account.
    ''' listinis and sconti instead treat a missing account match as visible.
    ''' </summary>
    Public Const CLIENTI_SCRIPT As String = _
        "CREATE VIEW [dbo].[clienti] AS " + _
        "SELECT codditt, an_conto, an_descr1, an_descr2, an_cognome, an_nome, an_persfg, an_codfis, an_pariva, an_sesso, an_datnasc, an_citnasc, an_pronasc, an_stanasc, an_indir, an_cap, an_citta, an_prov, an_stato, an_telef, an_faxtlx, an_email, an_codese, an_codpag, an_zona, an_categ, an_codcana, an_codling, an_listino, an_clascon, an_note2, an_porto, an_vett, an_fido, an_blocco, an_ultagg, an_codnscol " + _
        "FROM X_DATABASE_X.dbo.anagra " + _
        "WHERE an_webvis='S' AND an_tipo = 'C'"
    ''' <summary>
    ''' This view keeps only supplier accounts named in ar_forn of at least one web-visible article.
    ''' ar_forn values of zero are skipped before matching.
    ''' </summary>
    Public Const FORNITORI_SCRIPT As String = _
        "CREATE VIEW [dbo].[fornitori] AS " + _
        "SELECT codditt, an_conto, an_descr1, an_descr2 " + _
        "FROM X_DATABASE_X.dbo.anagra " + _
        "WHERE an_tipo='F' AND an_conto IN (SELECT ar_forn FROM X_DATABASE_X.dbo.artico WHERE ar_forn<>0 AND ar_webvis='S'  GROUP BY ar_forn)"
    ''' <summary>
    ''' This view keeps destinations of accounts that are customers with an_webvis 'S', the same
    ''' test as the clienti view. Every dd_conto here therefore appears in clienti for the same
    ''' codditt. The join is inner, so a destination whose account is missing is dropped.
    ''' </summary>
    Public Const DESTDIV_SCRIPT As String = _
        "CREATE VIEW [dbo].[destdiv] AS " + _
        "SELECT destdiv.codditt, dd_conto, dd_coddest, dd_nomdest, dd_nomdest2, dd_inddest, dd_capdest, dd_locdest, dd_prodest, dd_stato, dd_telef, dd_faxtlx, dd_email, dd_note, dd_codzona, dd_vett, dd_turno " + _
        "FROM X_DATABASE_X.dbo.destdiv " + _
        "INNER JOIN X_DATABASE_X.dbo.anagra ON destdiv.codditt = anagra.codditt AND destdiv.dd_conto = anagra.an_conto " + _
        "WHERE an_tipo='C' AND an_webvis='S'"
    ''' <summary>
    ''' td_tipork 'R' is tested in the ON of an inner join, which has the same effect as a WHERE.
    ''' Lines whose article is not web-visible are dropped, so an order can appear with only part of
    ''' its lines. A header with no visible line does not appear at all. The header and line closing
    ''' flags come out as im_flevas and im_flevasr.
    ''' </summary>
    Public Const IMPEGNI_SCRIPT As String = _
         "CREATE VIEW [dbo].[impegni] AS " + _
         "SELECT testord.codditt, td_conto AS im_conto, td_coddest AS im_coddest, td_riferim AS im_riferim, td_datord AS im_datord, td_tipork AS im_tipork, " + _
                "td_anno AS im_anno, td_serie AS im_serie, td_numord AS im_numord, mo_riga AS im_riga, td_flevas AS im_flevas, mo_datcons AS im_datcons, " + _
                "mo_codart As im_codart, mo_ump AS im_ump, mo_quant AS im_quant, mo_quaeva AS im_quaeva, mo_flevas AS im_flevasr, mo_magaz AS im_magaz " + _
         "FROM X_DATABASE_X.dbo.testord " + _
         "INNER JOIN X_DATABASE_X.dbo.movord ON testord.codditt = movord.codditt AND testord.td_tipork = movord.mo_tipork " + _
                "AND testord.td_anno = movord.mo_anno AND testord.td_serie = movord.mo_serie AND testord.td_numord = movord.mo_numord " + _
                "AND td_tipork = 'R' " + _
         "INNER JOIN X_DATABASE_X.dbo.artico ON movord.codditt = artico.codditt AND movord.mo_codart = artico.ar_codart " + _
         "WHERE ar_webvis = 'S'"

    ''' <summary>
    ''' This view has the same joins and filters as the impegni view, but for td_tipork 'O' or 'H'.
    ''' It exposes no account or destination columns.
    ''' </summary>
    Public Const ORDINI_SCRIPT As String = _
    "CREATE VIEW [dbo].[ordini] AS " + _
    "SELECT testord.codditt, td_datord AS or_datord, td_tipork AS or_tipork, " + _
           "td_anno AS or_anno, td_serie AS or_serie, td_numord AS or_numord, mo_riga AS or_riga, td_flevas AS or_flevas, mo_datcons AS or_datcons, " + _
           "mo_codart As or_codart, mo_ump AS or_ump, mo_quant AS or_quant, mo_quaeva AS or_quaeva, mo_flevas AS or_flevasr, mo_magaz AS or_magaz " + _
    "FROM X_DATABASE_X.dbo.testord " + _
    "INNER JOIN X_DATABASE_X.dbo.movord ON testord.codditt = movord.codditt AND testord.td_tipork = movord.mo_tipork " + _
           "AND testord.td_anno = movord.mo_anno AND testord.td_serie = movord.mo_serie AND testord.td_numord = movord.mo_numord " + _
           "AND (td_tipork = 'O' OR td_tipork = 'H') " + _
    "INNER JOIN X_DATABASE_X.dbo.artico ON movord.codditt = artico.codditt AND movord.mo_codart = artico.ar_codart " + _
    "WHERE ar_webvis = 'S'"

    ''' <summary>
    ''' This view joins warehouse document headers to their lines for the listed tm_tipork codes. As
    ''' with impegni, only lines of web-visible articles remain, so document totals cannot be
    ''' rebuilt from it.
    ''' </summary>
    Public Const VENDITE_SCRIPT As String = _
        "CREATE VIEW [dbo].[vendite] AS " + _
        "SELECT testmag.codditt, tm_datdoc AS ve_datdoc, tm_tipork AS ve_tipork, " + _
               " tm_anno AS ve_anno, tm_serie AS ve_serie, tm_numdoc AS ve_numdoc, mm_riga AS ve_riga, " + _
               " tm_conto AS ve_conto, tm_coddest AS ve_coddest, mm_codart As ve_codart, mm_ump AS ve_ump, mm_quant AS ve_quant, " + _
               " mm_magaz AS ve_magaz, tm_flfatt AS ve_flfatt " + _
        "FROM X_DATABASE_X.dbo.testmag " + _
        "INNER JOIN X_DATABASE_X.dbo.movmag ON testmag.codditt = movmag.codditt AND testmag.tm_tipork = movmag.mm_tipork " + _
               "AND testmag.tm_anno = movmag.mm_anno AND testmag.tm_serie = movmag.mm_serie AND testmag.tm_numdoc = movmag.mm_numdoc " + _
               " AND tm_tipork IN ('A', 'B', 'C', 'E', 'N', 'F', 'I', 'S') " + _
        "INNER JOIN X_DATABASE_X.dbo.artico ON movmag.codditt = artico.codditt AND movmag.mm_codart = artico.ar_codart " + _
        "WHERE ar_webvis = 'S'"

    ''' <summary>
    ''' ar_ultagg is rebuilt from the date part of ar_ultagg plus ar_oragg, which holds the time as
    ''' an hhmm number. Style 120 gives 'yyyy-mm-dd hh:mi:ss', and LEFT 10 keeps the date. For
    ''' example, 930 becomes '0000930', and RIGHT 4 gives '0930', so the hour is '09' and the minute
    ''' '30'; 'yyyy-mm-dd 09:30:00.000' is then read back with style 121. A null in either column
    ''' makes the value null. The LEFT JOIN keeps articles that have no articotc row.
    ''' </summary>
    Public Const ARTICO_SCRIPT As String = _
        "CREATE VIEW [dbo].[artico] AS " + _
        "SELECT artico.codditt, ar_codart, ar_codalt, ar_descr, ar_desint, ar_unmis, ar_confez2, " + _
        "ar_qtacon2, ar_unmis2, " + _
        " ar_conver, ar_codiva, ar_pesonet, ar_pesolor, ar_datins, CONVERT (DATETIME, LEFT(CONVERT(VARCHAR, ar_ultagg, " + _
        " 120), 10) " + _
        " + ' ' + LEFT( RIGHT('0000' + CAST(ar_oragg AS VARCHAR), 4), 2)  " + _
        " + ':' + RIGHT( RIGHT('0000' + CAST(ar_oragg AS VARCHAR), 4), 2)  " + _
        " + ':00.000', 121) AS ar_ultagg, ar_codseat, ar_webusat, ar_webvend, ar_forn, ar_codmarc, ar_gruppo, ar_sotgru, ar_famprod, ar_gif1, ar_dtorgif1," + _
        " ar_gif2, ar_dtorgif2, ar_codroot, ar_codvar1, ar_codvar2, ar_codvar3, ar_codtagl, ar_anno, ar_codstag, ar_codcla1, ar_codcla2, ar_codcla3, " + _
        " ar_codcla4, ar_codcla5, ar_clascon, ar_note, COALESCE(art_codform, '0') AS ar_codform, COALESCE(art_coddire, '0') AS ar_coddire " + AR_WEBVIS_CAMPO + _
        "FROM X_DATABASE_X.dbo.artico " + _
        "LEFT JOIN X_DATABASE_X.dbo.articotc ON artico.codditt=articotc.codditt AND artico.ar_codart=articotc.art_codart " + _
        "WHERE ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N' " + _
                " AND ar_gesfasi = 'N' AND ar_flgift = 'N' AND ar_webvis='S' "

    ''' <summary>
    ''' Unlike the artico view, this view tests only ar_webvis and not the ar_ges* or ar_flgift
    ''' flags. An article that artico leaves out for one of those flags can still have barcode rows
    ''' here.
    ''' </summary>
    Public Const BARCODE_SCRIPT As String = _
       "CREATE VIEW [dbo].[barcode] AS " + _
        "SELECT barcode.codditt, bc_codart, bc_code, bc_unmis, bc_tagl " + _
        "FROM X_DATABASE_X.dbo.barcode " + _
        "INNER JOIN X_DATABASE_X.dbo.artico ON barcode.codditt = artico.codditt AND barcode.bc_codart = artico.ar_codart " + _
        "WHERE ar_webvis = 'S'"
    ''' <summary>
    ''' This view filters articles the same way as the barcode view: ar_webvis alone, without the
    ''' ar_ges* and ar_flgift flags.
    ''' </summary>
    Public Const ARTVAL_SCRIPT As String = _
      "CREATE VIEW [dbo].[artval] AS " + _
      "SELECT artval.codditt, ax_codart, ax_codvalu, ax_descr, ax_desint " + _
      "FROM X_DATABASE_X.dbo.artval " + _
      "INNER JOIN X_DATABASE_X.dbo.artico ON artval.codditt = artico.codditt AND artval.ax_codart = artico.ar_codart " + _
      "WHERE ar_webvis = 'S'"

    ''' <summary>
    ''' artico is joined twice, as articoP for apa_codart and as articoS for apa_codartas, and both
    ''' must be visible. A link whose other end is hidden is dropped.
    ''' </summary>
    Public Const ARTACCE_SCRIPT As String = _
       "CREATE VIEW [dbo].[artacce] AS " + _
       "SELECT artacce.codditt, apa_codart, apa_codartas, apa_tipo " + _
       "FROM X_DATABASE_X.dbo.artacce " + _
       "INNER JOIN X_DATABASE_X.dbo.artico AS articoP ON artacce.codditt = articoP.codditt AND artacce.apa_codart = articoP.ar_codart " + _
       "INNER JOIN X_DATABASE_X.dbo.artico AS articoS ON artacce.codditt = articoS.codditt AND artacce.apa_codartas = articoS.ar_codart " + _
       "WHERE articoP.ar_webvis = 'S' AND articoS.ar_webvis = 'S'"
    ''' <summary>
    ''' The class tables are exposed without filters. Level n is keyed by acl_codcla1 to
    ''' acl_codclan, so a level joins its parent on all the preceding codes, not on the last one
    ''' alone.
    ''' </summary>
    Public Const ARTCLAS1_SCRIPT As String = _
       "CREATE VIEW [dbo].[artclas1] AS " + _
       "SELECT codditt, acl_codcla1, acl_descla1, acl_gif1, acl_note1 " + _
       "FROM X_DATABASE_X.dbo.artclas1"

    ''' <summary>
    ''' A level-2 class is named by the pair acl_codcla1 and acl_codcla2 within one codditt, so a
    ''' lookup has to compare both codes. Its parent is the artclas1 row with the same codditt and
    ''' acl_codcla1. The description, acl_gif and note columns carry the level number as a suffix
    ''' (acl_descla2, acl_gif2, acl_note2), so the five artclas views share no column names past the
    ''' codes, and a UNION across them needs aliases.
    ''' </summary>
    Public Const ARTCLAS2_SCRIPT As String = _
       "CREATE VIEW [dbo].[artclas2] AS " + _
       "SELECT codditt, acl_codcla1, acl_codcla2, acl_descla2, acl_gif2, acl_note2 " + _
       "FROM X_DATABASE_X.dbo.artclas2"

    ''' <summary>
    ''' A level-3 class is identified by acl_codcla1, acl_codcla2 and acl_codcla3 together.
    ''' Comparing acl_codcla3 alone can match classes under different parents. Like the other class
    ''' views, it has no web-visibility test, so classes that only hidden articles use still appear.
    ''' </summary>
    Public Const ARTCLAS3_SCRIPT As String = _
        "CREATE VIEW [dbo].[artclas3] AS " + _
        "SELECT codditt, acl_codcla1, acl_codcla2, acl_codcla3, acl_descla3, acl_gif3, acl_note3 " + _
        "FROM X_DATABASE_X.dbo.artclas3"

    ''' <summary>
    ''' This view returns eight columns: codditt, the four chained codes acl_codcla1 to acl_codcla4,
    ''' and acl_descla4, acl_gif4 and acl_note4. A lookup by one article has to compare all four
    ''' codes and codditt to reach a single class at this level.
    ''' </summary>
    Public Const ARTCLAS4_SCRIPT As String = _
        "CREATE VIEW [dbo].[artclas4] AS " + _
        "SELECT codditt, acl_codcla1, acl_codcla2, acl_codcla3, acl_codcla4, acl_descla4, acl_gif4, acl_note4 " + _
        "FROM X_DATABASE_X.dbo.artclas4"

    ''' <summary>
    ''' This is the deepest class level, with nine columns: codditt, five chained codes, and
    ''' acl_descla5, acl_gif5 and acl_note5. No sixth level exists in this class, so a change that
    ''' adds one needs a new view script. Nothing filters the rows.
    ''' </summary>
    Public Const ARTCLAS5_SCRIPT As String = _
        "CREATE VIEW [dbo].[artclas5] AS " + _
        "SELECT codditt, acl_codcla1, acl_codcla2, acl_codcla3, acl_codcla4,acl_codcla5, acl_descla5, acl_gif5, acl_note5 " + _
        "FROM X_DATABASE_X.dbo.artclas5"

    ''' <summary>
    ''' Like the artclas views, the lin views carry the full chain of class codes up to their level,
    ''' plus acx_codvalu.
    ''' </summary>
    Public Const ARTCLAS1LIN_SCRIPT As String = _
      "CREATE VIEW [dbo].[artclas1lin] AS " + _
      "SELECT codditt, acx_codcla1, acx_codvalu, acx_descla, acx_note " + _
      "FROM X_DATABASE_X.dbo.artclas1lin"

    ''' <summary>
    ''' Unlike artclas2, acx_descla and acx_note carry no level suffix, so artclas1lin to
    ''' artclas5lin share those names and differ only in how many acx_codclaN columns they have. A
    ''' class appears once for each acx_codvalu value stored for it, so a lookup needs the class
    ''' codes and acx_codvalu together to narrow to one value.
    ''' </summary>
    Public Const ARTCLAS2LIN_SCRIPT As String = _
       "CREATE VIEW [dbo].[artclas2lin] AS " + _
       "SELECT codditt, acx_codcla1, acx_codcla2, acx_codvalu, acx_descla, acx_note " + _
       "FROM X_DATABASE_X.dbo.artclas2lin"

    ''' <summary>
    ''' This view has three class codes plus acx_codvalu. A class row here does not have to exist in
    ''' artclas3, because no join checks it. Reading a description for one class and value means
    ''' comparing codditt, all three codes and acx_codvalu.
    ''' </summary>
    Public Const ARTCLAS3LIN_SCRIPT As String = _
      "CREATE VIEW [dbo].[artclas3lin] AS " + _
      "SELECT codditt, acx_codcla1, acx_codcla2, acx_codcla3, acx_codvalu, acx_descla, acx_note " + _
      "FROM X_DATABASE_X.dbo.artclas3lin"

    ''' <summary>
    ''' This view has four class codes before acx_codvalu. The column order matches the other lin
    ''' views, with the codes first, then acx_codvalu, acx_descla and acx_note, so positional
    ''' readers stay valid across levels only while that order is kept.
    ''' </summary>
    Public Const ARTCLAS4LIN_SCRIPT As String = _
       "CREATE VIEW [dbo].[artclas4lin] AS " + _
       "SELECT codditt, acx_codcla1, acx_codcla2, acx_codcla3, acx_codcla4, acx_codvalu, acx_descla, acx_note " + _
       "FROM X_DATABASE_X.dbo.artclas4lin"

    ''' <summary>
    ''' This is the last lin level, with five class codes. Like the other lin and artclas views, it
    ''' reads the source table unfiltered, so a class used only by hidden articles still returns its
    ''' rows here.
    ''' </summary>
    Public Const ARTCLAS5LIN_SCRIPT As String = _
        "CREATE VIEW [dbo].[artclas5lin] AS " + _
        "SELECT codditt, acx_codcla1, acx_codcla2, acx_codcla3, acx_codcla4,acx_codcla5, acx_codvalu, acx_descla, acx_note " + _
        "FROM X_DATABASE_X.dbo.artclas5lin"
    ''' <summary>
    ''' tb_webvis 'S' here is the same test that the stock views apply to warehouses, so every
    ''' warehouse code in artpro, artprotc and artprotcr is listed here.
    ''' </summary>
    Public Const TABMAGA_SCRIPT As String = _
      "CREATE VIEW [dbo].[tabmaga] AS " + _
      "SELECT codditt, tb_codmaga, tb_desmaga " + _
      "FROM X_DATABASE_X.dbo.tabmaga " + _
      "WHERE tb_webvis = 'S'"

    ''' <summary>
    ''' This view and the other tab* lookup views from here on, except tabpaga and tabstat, return
    ''' every row unfiltered. That includes codes used only by hidden articles or accounts. The
    ''' artico view replaces a missing form or direction code with '0', so a lookup of '0' finds a
    ''' row only if the table has one.
    ''' </summary>
    Public Const TABFORM_SCRIPT As String = _
      "CREATE VIEW [dbo].[tabform] AS " + _
      "SELECT codditt, tb_codform, tb_desform " + _
      "FROM X_DATABASE_X.dbo.tabform"
    ''' <summary>
    ''' The artico view fills ar_coddire from articotc.art_coddire. A lookup here matches codditt
    ''' and tb_coddire. The view returns only the code and its description, so anything else stored
    ''' in tabdire stays in the source database.
    ''' </summary>
    Public Const TABDIRE_SCRIPT As String = _
  "CREATE VIEW [dbo].[tabdire] AS " + _
      "SELECT codditt, tb_coddire, tb_desdire " + _
      "FROM X_DATABASE_X.dbo.tabdire"
    ''' <summary>
    ''' tb_codmarc is the code that the artico view exposes as ar_codmarc. Because every row is
    ''' kept, this view also lists codes that no visible article uses, so counting rows here does
    ''' not count the codes in use.
    ''' </summary>
    Public Const TABMARC_SCRIPT As String = _
      "CREATE VIEW [dbo].[tabmarc] AS " + _
      "SELECT codditt, tb_codmarc, tb_desmarc " + _
      "FROM X_DATABASE_X.dbo.tabmarc"
    ''' <summary>
    ''' tabgmer and tabsgme are the only lookup views here that carry tb_immagine. Neither has a
    ''' WHERE, so every entry is listed whether or not a visible article refers to it.
    ''' </summary>
    Public Const TABGMER_SCRIPT As String = _
     "CREATE VIEW [dbo].[tabgmer] AS " + _
     "SELECT codditt, tb_codgmer, tb_desgmer, tb_immagine " + _
     "FROM X_DATABASE_X.dbo.tabgmer"
    ''' <summary>
    ''' Each row also returns tb_codgrupm as stored. This script joins no other table, so nothing
    ''' checks that value against another view. A caller that needs a related description has to
    ''' make that join itself.
    ''' </summary>
    Public Const TABSGME_SCRIPT As String = _
       "CREATE VIEW [dbo].[tabsgme] AS " + _
       "SELECT codditt, tb_codsgme, tb_dessgme, tb_codgrupm, tb_immagine " + _
       "FROM X_DATABASE_X.dbo.tabsgme"
    ''' <summary>
    ''' This view exposes code and description only. It has no tb_webvis test, unlike tabmaga and
    ''' tabpaga, so hiding an entry from the shop side cannot be done through this view as written.
    ''' </summary>
    Public Const TABCFAM_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabcfam] AS " + _
        "SELECT codditt, tb_codcfam, tb_descfam " + _
        "FROM X_DATABASE_X.dbo.tabcfam"
    ''' <summary>
    ''' tabciva, tabpaga, tabling and tabstat expose no codditt column, so their rows cannot be
    ''' narrowed to one company.
    ''' </summary>
    Public Const TABCIVA_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabciva] AS " + _
        "SELECT  tb_codciva, tb_desciva " + _
        "FROM X_DATABASE_X.dbo.tabciva"
    ''' <summary>
    ''' This view keeps only payment terms with tb_webvis 'S'. A customer's an_codpag can therefore
    ''' point to a code absent from this view.
    ''' </summary>
    Public Const TABPAGA_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabpaga] AS " + _
        "SELECT tb_codpaga, tb_despaga, tb_tippaga, tb_tipincecr " + _
        "FROM X_DATABASE_X.dbo.tabpaga WHERE tb_webvis = 'S'"
    ''' <summary>
    ''' Unlike tabpaga, this view has no tb_webvis test, so every tb_codvett of every company is
    ''' listed. It returns two description columns, tb_desvett and tb_desvet2, side by side.
    ''' </summary>
    Public Const TABVETT_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabvett] AS " + _
        "SELECT codditt, tb_codvett, tb_desvett, tb_desvet2 " + _
        "FROM X_DATABASE_X.dbo.tabvett"
    ''' <summary>
    ''' tb_codport is returned as stored. anagrax.an_porto and testordx.td_porto are varchar(3), and
    ''' VERS_1_4_ANAGRAX_AUMENTA_LUNGHEZZA_PORTO sets an_porto to that width. A code from this view
    ''' longer than three characters could not be written to those columns without a truncation
    ''' error.
    ''' </summary>
    Public Const TABPORT_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabport] AS " + _
        "SELECT codditt, tb_codport, tb_desport " + _
        "FROM X_DATABASE_X.dbo.tabport"
    ''' <summary>
    ''' Only code and description come back. Since no codditt is exposed, a join from clienti on
    ''' an_codling has to use the code alone, and the same rows serve every company.
    ''' </summary>
    Public Const TABLING_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabling] AS " + _
        "SELECT tb_codling, tb_desling " + _
        "FROM X_DATABASE_X.dbo.tabling"
    ''' <summary>
    ''' GETDATE() is evaluated at every read, so the rows change over time even when the data does
    ''' not. A null tb_datini counts as already started, and a null tb_datfin as not yet ended,
    ''' through the far default dates. tb_datfin is compared with the full current date and time, so
    ''' a row whose end is stored at midnight disappears from the first moment of that day. Rows
    ''' with tb_soppresso other than 'N' never appear.
    ''' </summary>
    Public Const TABSTAT_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabstat] AS " + _
        "SELECT tb_codstat, tb_desstat, tb_siglaiso " + _
        "FROM X_DATABASE_X.dbo.tabstat " + _
        "WHERE GETDATE()>=COALESCE(tb_datini, {ts '1900-01-01 00:00:00'}) AND GETDATE()<=COALESCE(tb_datfin, {ts '2099-12-31 00:00:00'}) AND tb_soppresso = 'N'"
    ''' <summary>
    ''' Every row is kept, so codes used only by hidden customers appear too. anagrax.an_codcana is
    ''' smallint with a default of 0, so a shop customer written without this code carries 0. That
    ''' value finds a row here only if the table holds such a code.
    ''' </summary>
    Public Const TABCANA_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabcana] AS " + _
        "SELECT codditt, tb_codcana, tb_descana " + _
        "FROM X_DATABASE_X.dbo.tabcana"
    ''' <summary>
    ''' tb_codseat is the code that the artico view exposes as ar_codseat. The view adds no filter,
    ''' so the set of codes here can be larger than the set that visible articles use.
    ''' </summary>
    Public Const TABSEAT_SCRIPT As String = _
        "CREATE VIEW [dbo].[tabseat] AS " + _
        "SELECT codditt, tb_codseat, tb_desseat " + _
        "FROM X_DATABASE_X.dbo.tabseat"
    ''' <summary>
    ''' The artico view exposes ar_codstag, and testordx stores td_codstag as smallint with a
    ''' default of 0. Both hold values that can be looked up here by codditt and tb_codstag. Rows
    ''' are unfiltered.
    ''' </summary>
    Public Const TABSTAG_SCRIPT As String = _
    "CREATE VIEW [dbo].[tabstag] AS " + _
    "SELECT codditt, tb_codstag, tb_desstag " + _
    "FROM X_DATABASE_X.dbo.tabstag"

    ''' <summary>
    ''' This view unpivots tabtagl into one row per filled size slot, with the slot text in tb_dest.
    ''' A tabtagl row with five non-blank tb_destNN columns gives five rows. A blank slot is
    ''' dropped, and under the trailing-space rule of string comparison that covers '', any run of
    ''' spaces and null. The slot number itself is not returned, and UNION ALL keeps duplicates, so
    ''' two slots holding the same text give two identical rows. All 24 branches must keep the same
    ''' column order, because the names come from the first branch.
    ''' </summary>
    Public Const TABTAGLR_SCRIPT As String = _
            "CREATE VIEW [dbo].[tabtaglr] AS " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest01 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest01<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest02 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest02<>' '" + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest03 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest03<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest04 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest04<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest05 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest05<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest06 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest06<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest07 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest07<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest08 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest08<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest09 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest09<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest10 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest10<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest11 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest11<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest12 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest12<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest13 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest13<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest14 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest14<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest15 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest15<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest16 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest16<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest17 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest17<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest18 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest18<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest19 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest19<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest20 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest20<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest21 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest21<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest22 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest22<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest23 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest23<>' ' " + _
            "UNION ALL " + _
            "SELECT codditt, tb_codtagl, tb_destagl, tb_dest24 AS tb_dest FROM X_DATABASE_X.dbo.tabtagl WHERE tb_dest24<>' '"

    ''' <summary>
    ''' This view unpivots artprotc into one row per article, warehouse and filled size slot. Branch
    ''' NN takes the label tb_destNN from the tabtagl row named by the article's ar_codtagl, plus
    ''' apt_esistNN, apt_ordinNN, apt_impegNN and apt_prenotNN. An article whose size table fills
    ''' slots 01 to 03 gives three rows per warehouse. A blank label drops that slot even when it
    ''' holds stock. An article whose ar_codtagl matches no tabtagl row gives no rows. The filters
    ''' repeat in all 24 branches, so a change must be made in each.
    ''' </summary>
    Public Const ARTPROTCR_SCRIPT As String = _
            "CREATE VIEW [dbo].[artprotcr] AS " + _
            "SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest01 AS apt_dest, apt_esist01 AS apt_esist, apt_ordin01 AS apt_ordin, " + _
            " apt_impeg01 AS apt_impeg, apt_prenot01 AS apt_prenot FROM  X_DATABASE_X.dbo.artprotc " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest01<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' UNION ALL" + _
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest02 AS apt_dest, apt_esist02 " + _
            " AS apt_esist, apt_ordin02 AS apt_ordin, apt_impeg02 AS apt_impeg, apt_prenot02 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            "INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest02<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' UNION ALL" + _
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest03 AS apt_dest, apt_esist03 " + _
            " AS apt_esist,  apt_ordin03 AS apt_ordin, apt_impeg03 AS apt_impeg, apt_prenot03 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart" + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest03<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL  " + _
            "SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest04 AS apt_dest, apt_esist04 " + _
            " AS apt_esist,  apt_ordin04 AS apt_ordin, apt_impeg04 AS apt_impeg, apt_prenot04 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl " + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest04<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL  " + _
            "SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest05 AS apt_dest, apt_esist05 " + _
            " AS apt_esist,  apt_ordin05 AS apt_ordin, apt_impeg05 AS apt_impeg, apt_prenot05 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl " + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest05<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest06 AS apt_dest, apt_esist06 " + _
            " AS apt_esist,  apt_ordin06 AS apt_ordin, apt_impeg06 AS apt_impeg, apt_prenot06 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest06<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest07 AS apt_dest, apt_esist07 " + _
            " AS apt_esist,  apt_ordin07 AS apt_ordin, apt_impeg07 AS apt_impeg, apt_prenot07 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest07<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest08 AS apt_dest, apt_esist08 " + _
            " AS apt_esist,  apt_ordin08 AS apt_ordin, apt_impeg08 AS apt_impeg, apt_prenot08 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest08<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest09 AS apt_dest, apt_esist09 " + _
            " AS apt_esist,  apt_ordin09 AS apt_ordin, apt_impeg09 AS apt_impeg, apt_prenot09 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest09<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest10 AS apt_dest, apt_esist10 " + _
            " AS apt_esist,  apt_ordin10 AS apt_ordin, apt_impeg10 AS apt_impeg, apt_prenot10 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest10<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest11 AS apt_dest, apt_esist11 " + _
            " AS apt_esist,  apt_ordin11 AS apt_ordin, apt_impeg11 AS apt_impeg, apt_prenot11 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest11<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest12 AS apt_dest, apt_esist12 " + _
            " AS apt_esist,  apt_ordin12 AS apt_ordin, apt_impeg12 AS apt_impeg, apt_prenot12 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest12<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest13 AS apt_dest, apt_esist13 " + _
            " AS apt_esist,  apt_ordin13 AS apt_ordin, apt_impeg13 AS apt_impeg, apt_prenot13 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest13<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest14 AS apt_dest, apt_esist14 " + _
            " AS apt_esist,  apt_ordin14 AS apt_ordin, apt_impeg14 AS apt_impeg, apt_prenot14 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest14<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest15 AS apt_dest, apt_esist15 " + _
            " AS apt_esist,  apt_ordin15 AS apt_ordin, apt_impeg15 AS apt_impeg, apt_prenot15 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest15<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest16 AS apt_dest, apt_esist16 " + _
            " AS apt_esist,  apt_ordin16 AS apt_ordin, apt_impeg16 AS apt_impeg, apt_prenot16 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest16<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest17 AS apt_dest, apt_esist17 " + _
            " AS apt_esist,  apt_ordin17 AS apt_ordin, apt_impeg17 AS apt_impeg, apt_prenot17 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest17<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest18 AS apt_dest, apt_esist18 " + _
            " AS apt_esist,  apt_ordin18 AS apt_ordin, apt_impeg18 AS apt_impeg, apt_prenot18 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest18<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest19 AS apt_dest, apt_esist19 " + _
            " AS apt_esist,  apt_ordin19 AS apt_ordin, apt_impeg19 AS apt_impeg, apt_prenot19 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest19<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest20 AS apt_dest, apt_esist20 " + _
            " AS apt_esist,  apt_ordin20 AS apt_ordin, apt_impeg20 AS apt_impeg, apt_prenot20 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest20<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest21 AS apt_dest, apt_esist21 " + _
            " AS apt_esist,  apt_ordin21 AS apt_ordin, apt_impeg21 AS apt_impeg, apt_prenot21 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest21<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest22 AS apt_dest, apt_esist22 " + _
            " AS apt_esist,  apt_ordin22 AS apt_ordin, apt_impeg22 AS apt_impeg, apt_prenot22 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest22<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest23 AS apt_dest, apt_esist23 " + _
            " AS apt_esist,  apt_ordin23 AS apt_ordin, apt_impeg23 AS apt_impeg, apt_prenot23 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest23<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' " + _
            " UNION ALL" +
            " SELECT artprotc.codditt, apt_codart, apt_magaz, tb_dest24 AS apt_dest, apt_esist24 " + _
            " AS apt_esist,  apt_ordin24 AS apt_ordin, apt_impeg24 AS apt_impeg, apt_prenot24 AS apt_prenot FROM " + _
            " X_DATABASE_X.dbo.artprotc  " + _
            "INNER JOIN X_DATABASE_X.dbo.artico ON artprotc.codditt = artico.codditt AND artprotc.apt_codart = artico.ar_codart " + _
            " INNER JOIN X_DATABASE_X.dbo.tabtagl ON artico.codditt = tabtagl.codditt AND artico.ar_codtagl = tabtagl.tb_codtagl" + _
            " INNER JOIN X_DATABASE_X.dbo.tabmaga ON artprotc.codditt = tabmaga.codditt AND artprotc.apt_magaz = tabmaga.tb_codmaga" + _
            " WHERE tb_dest24<>' ' AND ar_webvis='S'  AND tb_webvis = 'S' AND ar_geslotti = 'N' AND ar_gestmatr = 'N' AND ar_gescomm = 'N' AND ar_gesubic = 'N'  AND ar_gesfasi = 'N' AND ar_flgift = 'N' "
#End Region

#End Region


#Region " VERSIONS scripts "

#Region " TABELLE EXTRA EC "

    ''' <summary>
    ''' This table receives customers from the shop, one row per (codditt, an_contox). With
    ''' IGNORE_DUP_KEY OFF, inserting the same shop code twice for one company raises an error and
    ''' the statement's rows are not written. an_conto is the account number on the ERP side; it is
    ''' 0 by default until filled, and an_impbus and an_dtimp record the import. TEXTIMAGE_ON
    ''' [PRIMARY] is there for the text column an_note2. Most column names repeat those of the
    ''' clienti view. an_contox is varchar(15), the same width as dd_contox in destdivx and
    ''' td_contox in testordx, which point to it by value only.
    ''' </summary>
    Public Const ANAGRAX_CREATE_SCRIPT As String = _
        "CREATE TABLE [dbo].[anagrax](" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "   [an_contox] [varchar] (15) NOT NULL," + _
        "	[an_dtins] [datetime] NOT NULL," + _
        "	[an_descr1] [varchar](50) NOT NULL," + _
        "	[an_descr2] [varchar](50) NULL," + _
        "	[an_cognome] [varchar](30) NULL," + _
        "	[an_nome] [varchar](30) NULL," + _
        "	[an_persfg] [varchar](1) NOT NULL," + _
        "	[an_codfis] [varchar](16) NULL," + _
        "	[an_pariva] [varchar](11) NULL," + _
        "	[an_sesso] [varchar](1) NOT NULL," + _
        "	[an_datnasc] [datetime] NULL," + _
        "	[an_citnasc] [varchar](50) NULL," + _
        "	[an_pronasc] [varchar](2) NULL," + _
        "	[an_stanasc] [varchar](3) NULL," + _
        "	[an_indir] [varchar](70) NULL," + _
        "	[an_cap] [varchar](9) NULL," + _
        "	[an_citta] [varchar](50) NULL," + _
        "	[an_prov] [varchar](2) NULL," + _
        "	[an_stato] [varchar](3) NULL," + _
        "	[an_telef] [varchar](18) NULL," + _
        "	[an_faxtlx] [varchar](18) NULL," + _
        "	[an_email] [varchar](100) NULL," + _
        "	[an_codese] [smallint] NOT NULL," + _
        "	[an_codpag] [smallint] NOT NULL," + _
        "	[an_zona] [smallint] NOT NULL," + _
        "	[an_categ] [smallint] NOT NULL," + _
        "	[an_codcana] [smallint] NOT NULL," + _
        "	[an_codling] [smallint] NOT NULL," + _
        "	[an_listino] [smallint] NOT NULL," + _
        "	[an_clascon] [smallint] NOT NULL," + _
        "	[an_note2] [text] NULL," + _
        "	[an_porto] [varchar](3) NULL," + _
        "	[an_vett] [smallint] NOT NULL," + _
        "   [an_impbus] [varchar](1) NOT NULL," + _
        "   [an_dtimp] [datetime] NULL," + _
        "   [an_conto] [int] NOT NULL," + _
        " CONSTRAINT [PK_anagrax] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "   [an_contox] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

    ''' <summary>
    ''' This script adds one MS_Description per column, all in one batch separated by CRLF.
    ''' sp_addextendedproperty fails if the property already exists on that column, so it runs once
    ''' after the table is created; changing a text later needs sp_updateextendedproperty. The
    ''' doubled quotes inside N'...' are escaped apostrophes.
    ''' </summary>
    Public Const ANAGRAX_EXEC_SCRIPT As String = _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Ditta' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'codditt'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Cliente App.Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_contox'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_dtins'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 1 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_descr1'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 2 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_descr2'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cognome' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_cognome'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Nome' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_nome'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Persona Fisica/Giuridica (F/G)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_persfg'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Fiscale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codfis'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Partita IVA' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_pariva'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Sesso (Maschio, Femmina, S=Persona giuridica)  (percipienti)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_sesso'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_datnasc'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Città di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_citnasc'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Provincia di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_pronasc'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Stato di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_stanasc'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_indir'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cap' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_cap'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Citta''/localita''' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_citta'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Provincia' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_prov'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Stato' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_stato'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Num.telefono' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_telef'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Num. fax' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_faxtlx'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo posta elettronica' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_email'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. esenzione Iva' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codese'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. Pagamento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codpag'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. zona' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_zona'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. categoria' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_categ'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod.canale di vendita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codcana'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. Lingua' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codling'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Listino applicato' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_listino'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Classe sconto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_clascon'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note conto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_note2'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. porto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_porto'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. Vettore' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_vett'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Importato sul gestionale, S/N (settato a ''S'' da Business)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_impbus'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data importazione sul gestionale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_dtimp'" + _
        vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice conto attribuito da Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_conto'"

    ''' <summary>
    ''' WITH CHECK validates existing rows when a check is added, and the following CHECK CONSTRAINT
    ''' line leaves it enabled. an_persfg accepts only 'F' or 'G', and an_sesso only 'M', 'F' or
    ''' 'S'; the defaults 'F' and 'M' fall inside those sets. ADD CONSTRAINT ... DEFAULT fails on a
    ''' column that already has a default, so this script runs once per table. an_dtins falls back
    ''' to 1900/1/1 when the insert gives no date.
    ''' </summary>
    Public Const ANAGRAX_ALTER_TABLE_SCRIPT As String = _
        "ALTER TABLE [dbo].[anagrax]  WITH CHECK ADD  CONSTRAINT [CK_anagrax_an_persfg] CHECK  (([an_persfg]='F' OR [an_persfg]='G'))" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] CHECK CONSTRAINT [CK_anagrax_an_persfg]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax]  WITH CHECK ADD  CONSTRAINT [CK_anagrax_an_sesso] CHECK  (([an_sesso]='M' OR [an_sesso]='F' OR [an_sesso]='S'))" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] CHECK CONSTRAINT [CK_anagrax_an_sesso]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_contox]  DEFAULT ((' ')) FOR [an_contox]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_dtins]  DEFAULT ('1900/1/1') FOR [an_dtins]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_descr1]  DEFAULT (' ') FOR [an_descr1]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_persfg]  DEFAULT ('F') FOR [an_persfg]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_sesso]  DEFAULT ('M') FOR [an_sesso]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codese]  DEFAULT ((0)) FOR [an_codese]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codpag]  DEFAULT ((0)) FOR [an_codpag]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_zona]  DEFAULT ((0)) FOR [an_zona]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_categ]  DEFAULT ((0)) FOR [an_categ]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codcana]  DEFAULT ((0)) FOR [an_codcana]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codling]  DEFAULT ((0)) FOR [an_codling]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_listino]  DEFAULT ((0)) FOR [an_listino]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_clascon]  DEFAULT ((0)) FOR [an_clascon]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_vett]  DEFAULT ((0)) FOR [an_vett]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_impbus]  DEFAULT ('N') FOR [an_impbus]" + vbCrLf + _
        "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_conto]  DEFAULT ((0)) FOR [an_conto]"

    ''' <summary>
    ''' This script runs the same statements as ANAGRAX_CREATE_SCRIPT, ANAGRAX_EXEC_SCRIPT and
    ''' ANAGRAX_ALTER_TABLE_SCRIPT, in that order, as one batch separated by blank lines. A column,
    ''' default or check changed in one place must be changed in the other. The descriptions and
    ''' constraints come after CREATE TABLE because they refer to the table.
    ''' </summary>
    Public Const ANAGRAX_SCRIPT As String = _
    "CREATE TABLE [dbo].[anagrax](" + _
    "	[codditt] [varchar](12) NOT NULL," + _
    "   [an_contox] [varchar] (15) NOT NULL," + _
    "	[an_dtins] [datetime] NOT NULL," + _
    "	[an_descr1] [varchar](50) NOT NULL," + _
    "	[an_descr2] [varchar](50) NULL," + _
    "	[an_cognome] [varchar](30) NULL," + _
    "	[an_nome] [varchar](30) NULL," + _
    "	[an_persfg] [varchar](1) NOT NULL," + _
    "	[an_codfis] [varchar](16) NULL," + _
    "	[an_pariva] [varchar](11) NULL," + _
    "	[an_sesso] [varchar](1) NOT NULL," + _
    "	[an_datnasc] [datetime] NULL," + _
    "	[an_citnasc] [varchar](50) NULL," + _
    "	[an_pronasc] [varchar](2) NULL," + _
    "	[an_stanasc] [varchar](3) NULL," + _
    "	[an_indir] [varchar](70) NULL," + _
    "	[an_cap] [varchar](9) NULL," + _
    "	[an_citta] [varchar](50) NULL," + _
    "	[an_prov] [varchar](2) NULL," + _
    "	[an_stato] [varchar](3) NULL," + _
    "	[an_telef] [varchar](18) NULL," + _
    "	[an_faxtlx] [varchar](18) NULL," + _
    "	[an_email] [varchar](100) NULL," + _
    "	[an_codese] [smallint] NOT NULL," + _
    "	[an_codpag] [smallint] NOT NULL," + _
    "	[an_zona] [smallint] NOT NULL," + _
    "	[an_categ] [smallint] NOT NULL," + _
    "	[an_codcana] [smallint] NOT NULL," + _
    "	[an_codling] [smallint] NOT NULL," + _
    "	[an_listino] [smallint] NOT NULL," + _
    "	[an_clascon] [smallint] NOT NULL," + _
    "	[an_note2] [text] NULL," + _
    "	[an_porto] [varchar](3) NULL," + _
    "	[an_vett] [smallint] NOT NULL," + _
    "   [an_impbus] [varchar](1) NOT NULL," + _
    "   [an_dtimp] [datetime] NULL," + _
    "   [an_conto] [int] NOT NULL," + _
    " CONSTRAINT [PK_anagrax] PRIMARY KEY CLUSTERED" + _
    "(" + _
    "	[codditt] ASC," + _
    "   [an_contox] ASC" + _
    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
    ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" + vbCrLf + vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Ditta' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'codditt'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Cliente App.Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_contox'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_dtins'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 1 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_descr1'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 2 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_descr2'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cognome' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_cognome'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Nome' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_nome'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Persona Fisica/Giuridica (F/G)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_persfg'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Fiscale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codfis'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Partita IVA' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_pariva'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Sesso (Maschio, Femmina, S=Persona giuridica)  (percipienti)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_sesso'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_datnasc'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Città di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_citnasc'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Provincia di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_pronasc'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Stato di nascita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_stanasc'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_indir'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cap' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_cap'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Citta''/localita''' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_citta'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Provincia' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_prov'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Stato' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_stato'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Num.telefono' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_telef'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Num. fax' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_faxtlx'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo posta elettronica' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_email'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. esenzione Iva' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codese'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. Pagamento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codpag'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. zona' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_zona'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. categoria' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_categ'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod.canale di vendita' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codcana'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. Lingua' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_codling'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Listino applicato' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_listino'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Classe sconto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_clascon'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note conto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_note2'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. porto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_porto'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cod. Vettore' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_vett'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Importato sul gestionale, S/N (settato a ''S'' da Business)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_impbus'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data importazione sul gestionale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_dtimp'" + _
    vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice conto attribuito da Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'anagrax', @level2type=N'COLUMN',@level2name=N'an_conto'" + vbCrLf + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax]  WITH CHECK ADD  CONSTRAINT [CK_anagrax_an_persfg] CHECK  (([an_persfg]='F' OR [an_persfg]='G'))" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] CHECK CONSTRAINT [CK_anagrax_an_persfg]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax]  WITH CHECK ADD  CONSTRAINT [CK_anagrax_an_sesso] CHECK  (([an_sesso]='M' OR [an_sesso]='F' OR [an_sesso]='S'))" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] CHECK CONSTRAINT [CK_anagrax_an_sesso]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_contox]  DEFAULT ((' ')) FOR [an_contox]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_dtins]  DEFAULT ('1900/1/1') FOR [an_dtins]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_descr1]  DEFAULT (' ') FOR [an_descr1]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_persfg]  DEFAULT ('F') FOR [an_persfg]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_sesso]  DEFAULT ('M') FOR [an_sesso]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codese]  DEFAULT ((0)) FOR [an_codese]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codpag]  DEFAULT ((0)) FOR [an_codpag]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_zona]  DEFAULT ((0)) FOR [an_zona]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_categ]  DEFAULT ((0)) FOR [an_categ]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codcana]  DEFAULT ((0)) FOR [an_codcana]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_codling]  DEFAULT ((0)) FOR [an_codling]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_listino]  DEFAULT ((0)) FOR [an_listino]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_clascon]  DEFAULT ((0)) FOR [an_clascon]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_vett]  DEFAULT ((0)) FOR [an_vett]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_impbus]  DEFAULT ('N') FOR [an_impbus]" + vbCrLf + _
    "ALTER TABLE [dbo].[anagrax] ADD  CONSTRAINT [DF_anagrax_an_conto]  DEFAULT ((0)) FOR [an_conto]"

    ''' <summary>
    ''' This table holds free fields keyed by company and cf_progr: 20 texts of up to 255
    ''' characters, 10 int, 10 float and 10 datetime columns. It has no text, ntext or image column,
    ''' and SQL Server rejects TEXTIMAGE_ON on such a table, so that clause must stay off unless a
    ''' large-value column is added. IGNORE_DUP_KEY OFF makes a repeated (codditt, cf_progr) raise
    ''' an error instead of being skipped.
    ''' </summary>
    Public Const CONFX_CREATE_SCRIPT As String = _
        "CREATE TABLE [dbo].[confx]" + _
        "(" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "	[cf_progr] [int] NOT NULL," + _
        "	[cf_libtesto01] [varchar](255) NULL," + _
        "	[cf_libtesto02] [varchar](255) NULL," + _
        "	[cf_libtesto03] [varchar](255) NULL," + _
        "	[cf_libtesto04] [varchar](255) NULL," + _
        "	[cf_libtesto05] [varchar](255) NULL," + _
        "	[cf_libtesto06] [varchar](255) NULL," + _
        "	[cf_libtesto07] [varchar](255) NULL," + _
        "	[cf_libtesto08] [varchar](255) NULL," + _
        "	[cf_libtesto09] [varchar](255) NULL," + _
        "	[cf_libtesto10] [varchar](255) NULL," + _
        "	[cf_libtesto11] [varchar](255) NULL," + _
        "	[cf_libtesto12] [varchar](255) NULL," + _
        "	[cf_libtesto13] [varchar](255) NULL," + _
        "	[cf_libtesto14] [varchar](255) NULL," + _
        "	[cf_libtesto15] [varchar](255) NULL," + _
        "	[cf_libtesto16] [varchar](255) NULL," + _
        "	[cf_libtesto17] [varchar](255) NULL," + _
        "	[cf_libtesto18] [varchar](255) NULL," + _
        "	[cf_libtesto19] [varchar](255) NULL," + _
        "	[cf_libtesto20] [varchar](255) NULL," + _
        "	[cf_libnum01] [int] NOT NULL," + _
        "	[cf_libnum02] [int] NOT NULL," + _
        "	[cf_libnum03] [int] NOT NULL," + _
        "	[cf_libnum04] [int] NOT NULL," + _
        "	[cf_libnum05] [int] NOT NULL," + _
        "	[cf_libnum06] [int] NOT NULL," + _
        "	[cf_libnum07] [int] NOT NULL," + _
        "	[cf_libnum08] [int] NOT NULL," + _
        "	[cf_libnum09] [int] NOT NULL," + _
        "	[cf_libnum10] [int] NOT NULL," + _
        "	[cf_libdec01] [float] NOT NULL," + _
        "	[cf_libdec02] [float] NOT NULL," + _
        "	[cf_libdec03] [float] NOT NULL," + _
        "	[cf_libdec04] [float] NOT NULL," + _
        "	[cf_libdec05] [float] NOT NULL," + _
        "	[cf_libdec06] [float] NOT NULL," + _
        "	[cf_libdec07] [float] NOT NULL," + _
        "	[cf_libdec08] [float] NOT NULL," + _
        "	[cf_libdec09] [float] NOT NULL," + _
        "	[cf_libdec10] [float] NOT NULL," + _
        "	[cf_libdata01] [datetime] NULL," + _
        "	[cf_libdata02] [datetime] NULL," + _
        "	[cf_libdata03] [datetime] NULL," + _
        "	[cf_libdata04] [datetime] NULL," + _
        "	[cf_libdata05] [datetime] NULL," + _
        "	[cf_libdata06] [datetime] NULL," + _
        "	[cf_libdata07] [datetime] NULL," + _
        "	[cf_libdata08] [datetime] NULL," + _
        "	[cf_libdata09] [datetime] NULL," + _
        "	[cf_libdata10] [datetime] NULL" + _
        " CONSTRAINT [PK_confx] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "	[cf_progr] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY]"

    ''' <summary>
    ''' This script adds one MS_Description to each of the 52 confx columns: codditt, cf_progr, and
    ''' the 20 text, 10 int, 10 float and 10 datetime fields, each numbered from 01. All calls run
    ''' as one batch separated by CRLF. Each fails if its column already has the property, so the
    ''' script runs once per table. CONFX_SCRIPT repeats these lines word for word, so a new confx
    ''' column needs a description line in both.
    ''' </summary>
    Public Const CONFX_EXEC_SCRIPT As String = _
      "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Ditta' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'codditt'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Progressivo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_progr'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto10'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 11' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto11'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 12' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto12'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 13' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto13'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 14' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto14'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 15' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto15'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 16' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto16'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 17' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto17'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 18' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto18'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 19' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto19'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 20' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto20'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum10'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec10'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata10'"

    ''' <summary>
    ''' Defaults exist only for codditt and the NOT NULL numeric columns. cf_progr has no default,
    ''' so every insert must supply it; the text and date columns are nullable and stay null when
    ''' omitted. From cf_libdec02 onwards, the default names do not follow the column number:
    ''' cf_libdec02 carries DF_confx_cf_libdec011, and so on up to cf_libdec10 with
    ''' DF_confx_cf_libdec019. A script that drops or replaces these defaults must use these exact
    ''' names. ADD CONSTRAINT ... DEFAULT fails on a column that already has a default, so this runs
    ''' once per table.
    ''' </summary>
    Public Const CONFX_ALTER_TABLE_SCRIPT As String = _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum01]  DEFAULT ((0)) FOR [cf_libnum01]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum02]  DEFAULT ((0)) FOR [cf_libnum02]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum03]  DEFAULT ((0)) FOR [cf_libnum03]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum04]  DEFAULT ((0)) FOR [cf_libnum04]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum05]  DEFAULT ((0)) FOR [cf_libnum05]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum06]  DEFAULT ((0)) FOR [cf_libnum06]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum07]  DEFAULT ((0)) FOR [cf_libnum07]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum08]  DEFAULT ((0)) FOR [cf_libnum08]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum09]  DEFAULT ((0)) FOR [cf_libnum09]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum10]  DEFAULT ((0)) FOR [cf_libnum10]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec01]  DEFAULT ((0)) FOR [cf_libdec01]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec011]  DEFAULT ((0)) FOR [cf_libdec02]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec012]  DEFAULT ((0)) FOR [cf_libdec03]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec013]  DEFAULT ((0)) FOR [cf_libdec04]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec014]  DEFAULT ((0)) FOR [cf_libdec05]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec015]  DEFAULT ((0)) FOR [cf_libdec06]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec016]  DEFAULT ((0)) FOR [cf_libdec07]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec017]  DEFAULT ((0)) FOR [cf_libdec08]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec018]  DEFAULT ((0)) FOR [cf_libdec09]" + vbCrLf + _
        "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec019]  DEFAULT ((0)) FOR [cf_libdec10]"

    ''' <summary>
    ''' This script holds the statements of CONFX_CREATE_SCRIPT, CONFX_EXEC_SCRIPT and
    ''' CONFX_ALTER_TABLE_SCRIPT in one batch, in that order. It duplicates them text for text,
    ''' including the irregular cf_libdec default names, so edits must go to both.
    ''' </summary>
    Public Const CONFX_SCRIPT As String = _
    "CREATE TABLE [dbo].[confx]" + _
    "(" + _
    "	[codditt] [varchar](12) NOT NULL," + _
    "	[cf_progr] [int] NOT NULL," + _
    "	[cf_libtesto01] [varchar](255) NULL," + _
    "	[cf_libtesto02] [varchar](255) NULL," + _
    "	[cf_libtesto03] [varchar](255) NULL," + _
    "	[cf_libtesto04] [varchar](255) NULL," + _
    "	[cf_libtesto05] [varchar](255) NULL," + _
    "	[cf_libtesto06] [varchar](255) NULL," + _
    "	[cf_libtesto07] [varchar](255) NULL," + _
    "	[cf_libtesto08] [varchar](255) NULL," + _
    "	[cf_libtesto09] [varchar](255) NULL," + _
    "	[cf_libtesto10] [varchar](255) NULL," + _
    "	[cf_libtesto11] [varchar](255) NULL," + _
    "	[cf_libtesto12] [varchar](255) NULL," + _
    "	[cf_libtesto13] [varchar](255) NULL," + _
    "	[cf_libtesto14] [varchar](255) NULL," + _
    "	[cf_libtesto15] [varchar](255) NULL," + _
    "	[cf_libtesto16] [varchar](255) NULL," + _
    "	[cf_libtesto17] [varchar](255) NULL," + _
    "	[cf_libtesto18] [varchar](255) NULL," + _
    "	[cf_libtesto19] [varchar](255) NULL," + _
    "	[cf_libtesto20] [varchar](255) NULL," + _
    "	[cf_libnum01] [int] NOT NULL," + _
    "	[cf_libnum02] [int] NOT NULL," + _
    "	[cf_libnum03] [int] NOT NULL," + _
    "	[cf_libnum04] [int] NOT NULL," + _
    "	[cf_libnum05] [int] NOT NULL," + _
    "	[cf_libnum06] [int] NOT NULL," + _
    "	[cf_libnum07] [int] NOT NULL," + _
    "	[cf_libnum08] [int] NOT NULL," + _
    "	[cf_libnum09] [int] NOT NULL," + _
    "	[cf_libnum10] [int] NOT NULL," + _
    "	[cf_libdec01] [float] NOT NULL," + _
    "	[cf_libdec02] [float] NOT NULL," + _
    "	[cf_libdec03] [float] NOT NULL," + _
    "	[cf_libdec04] [float] NOT NULL," + _
    "	[cf_libdec05] [float] NOT NULL," + _
    "	[cf_libdec06] [float] NOT NULL," + _
    "	[cf_libdec07] [float] NOT NULL," + _
    "	[cf_libdec08] [float] NOT NULL," + _
    "	[cf_libdec09] [float] NOT NULL," + _
    "	[cf_libdec10] [float] NOT NULL," + _
    "	[cf_libdata01] [datetime] NULL," + _
    "	[cf_libdata02] [datetime] NULL," + _
    "	[cf_libdata03] [datetime] NULL," + _
    "	[cf_libdata04] [datetime] NULL," + _
    "	[cf_libdata05] [datetime] NULL," + _
    "	[cf_libdata06] [datetime] NULL," + _
    "	[cf_libdata07] [datetime] NULL," + _
    "	[cf_libdata08] [datetime] NULL," + _
    "	[cf_libdata09] [datetime] NULL," + _
    "	[cf_libdata10] [datetime] NULL" + _
    " CONSTRAINT [PK_confx] PRIMARY KEY CLUSTERED" + _
    "(" + _
    "	[codditt] ASC," + _
    "	[cf_progr] ASC" + _
    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
    ") ON [PRIMARY]" + vbCrLf + vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Ditta' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'codditt'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Progressivo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_progr'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto10'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 11' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto11'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 12' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto12'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 13' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto13'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 14' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto14'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 15' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto15'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 16' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto16'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 17' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto17'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 18' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto18'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 19' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto19'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo di testo libero 20' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libtesto20'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo numerico libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libnum10'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo decimale libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdec10'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 01' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata01'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 02' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata02'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 03' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata03'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 04' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata04'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 05' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata05'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 06' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata06'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 07' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata07'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 08' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata08'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 09' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata09'" + vbCrLf + _
     "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Campo data libero 10' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'confx', @level2type=N'COLUMN',@level2name=N'cf_libdata10'" + vbCrLf + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum01]  DEFAULT ((0)) FOR [cf_libnum01]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum02]  DEFAULT ((0)) FOR [cf_libnum02]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum03]  DEFAULT ((0)) FOR [cf_libnum03]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum04]  DEFAULT ((0)) FOR [cf_libnum04]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum05]  DEFAULT ((0)) FOR [cf_libnum05]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum06]  DEFAULT ((0)) FOR [cf_libnum06]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum07]  DEFAULT ((0)) FOR [cf_libnum07]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum08]  DEFAULT ((0)) FOR [cf_libnum08]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum09]  DEFAULT ((0)) FOR [cf_libnum09]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libnum10]  DEFAULT ((0)) FOR [cf_libnum10]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec01]  DEFAULT ((0)) FOR [cf_libdec01]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec011]  DEFAULT ((0)) FOR [cf_libdec02]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec012]  DEFAULT ((0)) FOR [cf_libdec03]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec013]  DEFAULT ((0)) FOR [cf_libdec04]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec014]  DEFAULT ((0)) FOR [cf_libdec05]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec015]  DEFAULT ((0)) FOR [cf_libdec06]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec016]  DEFAULT ((0)) FOR [cf_libdec07]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec017]  DEFAULT ((0)) FOR [cf_libdec08]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec018]  DEFAULT ((0)) FOR [cf_libdec09]" + vbCrLf + _
     "ALTER TABLE [dbo].[confx] ADD  CONSTRAINT [DF_confx_cf_libdec019]  DEFAULT ((0)) FOR [cf_libdec10]"

    ''' <summary>
    ''' This table receives delivery destinations from the shop, keyed by (codditt, dd_contox,
    ''' dd_coddestx), so the same destination code can repeat under different customers. No foreign
    ''' key ties dd_contox to anagrax, so the link is by equal values only. dd_conto and dd_coddest
    ''' hold the ERP account and destination numbers and stay 0 until filled. dd_note is text, which
    ''' is why TEXTIMAGE_ON is present.
    ''' </summary>
    Public Const DESTDIVX_CREATE_SCRIPT As String = _
        "CREATE TABLE [dbo].[destdivx](" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "   [dd_contox] [varchar](15) NOT NULL," + _
        "	[dd_coddestx] [varchar](15) NOT NULL," + _
        "	[dd_dtins] [datetime] NOT NULL," + _
        "	[dd_nomdest] [varchar](50) NULL," + _
        "	[dd_nomdest2] [varchar](50) NULL," + _
        "	[dd_inddest] [varchar](70) NULL," + _
        "	[dd_capdest] [varchar](9) NULL," + _
        "	[dd_locdest] [varchar](50) NULL," + _
        "	[dd_prodest] [varchar](2) NULL," + _
        "	[dd_stato] [varchar](3) NULL," + _
        "	[dd_telef] [varchar](18) NULL," + _
        "	[dd_faxtlx] [varchar](18) NULL," + _
        "	[dd_email] [varchar](100) NULL," + _
        "	[dd_note] [text] NULL," + _
        "	[dd_codzona] [smallint] NOT NULL," + _
        "	[dd_vett] [smallint] NOT NULL," + _
        "   [dd_impbus] [varchar](1) NOT NULL," + _
        "   [dd_dtimp] [datetime] NULL," + _
        "   [dd_conto] [int] NOT NULL," + _
        "   [dd_coddest] [int] NOT NULL," + _
        " CONSTRAINT [PK_destdivx] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "   [dd_contox] ASC," + _
        "   [dd_coddestx] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

    ''' <summary>
    ''' This script adds one description per column of destdivx and can run only once per table.
    ''' Each call fails if the column already carries MS_Description.
    ''' </summary>
    Public Const DESTDIVX_EXEC_SCRIPT As String = _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Ditta' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'codditt'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Cliente App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_contox'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Destinazione App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_coddestx'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_dtins'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 1 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_nomdest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 1 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_nomdest2'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_inddest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cap destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_capdest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Localita'' destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_locdest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Provincia Destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_prodest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'stato' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_stato'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Telefono' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_telef'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Num. fax' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_faxtlx'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo posta elettronica' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_email'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note Lunghe' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_note'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Zona Cliente' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_codzona'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Vettore abituale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_vett'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Importato sul gestionale, S/N (settato a ''S'' da Business)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_impbus'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data importazione sul gestionale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_dtimp'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice cliente creato da Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_conto'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Destinazione creata da Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_coddest'"

    ''' <summary>
    ''' This script adds defaults only; destdivx has no check constraints here. dd_contox and
    ''' dd_coddestx default to a single blank, matching anagrax.an_contox. dd_impbus defaults to
    ''' 'N'. Each ADD fails if the column already has a default.
    ''' </summary>
    Public Const DESTDIVX_ALTER_TABLE_SCRIPT As String = _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_contox]  DEFAULT ((' ')) FOR [dd_contox]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_coddestx]  DEFAULT ((' ')) FOR [dd_coddestx]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_dtins]  DEFAULT ('1900/1/1') FOR [dd_dtins]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_codzona]  DEFAULT ((0)) FOR [dd_codzona]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_vett]  DEFAULT ((0)) FOR [dd_vett]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_impbus]  DEFAULT ('N') FOR [dd_impbus]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_conto]  DEFAULT ((0)) FOR [dd_conto]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_coddest]  DEFAULT ((0)) FOR [dd_coddest]"

    ''' <summary>
    ''' This script is the concatenation of DESTDIVX_CREATE_SCRIPT, DESTDIVX_EXEC_SCRIPT and
    ''' DESTDIVX_ALTER_TABLE_SCRIPT, in that order and as one batch. Keep the two forms identical.
    ''' </summary>
    Public Const DESTDIVX_SCRIPT As String = _
        "CREATE TABLE [dbo].[destdivx](" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "   [dd_contox] [varchar](15) NOT NULL," + _
        "	[dd_coddestx] [varchar](15) NOT NULL," + _
        "	[dd_dtins] [datetime] NOT NULL," + _
        "	[dd_nomdest] [varchar](50) NULL," + _
        "	[dd_nomdest2] [varchar](50) NULL," + _
        "	[dd_inddest] [varchar](70) NULL," + _
        "	[dd_capdest] [varchar](9) NULL," + _
        "	[dd_locdest] [varchar](50) NULL," + _
        "	[dd_prodest] [varchar](2) NULL," + _
        "	[dd_stato] [varchar](3) NULL," + _
        "	[dd_telef] [varchar](18) NULL," + _
        "	[dd_faxtlx] [varchar](18) NULL," + _
        "	[dd_email] [varchar](100) NULL," + _
        "	[dd_note] [text] NULL," + _
        "	[dd_codzona] [smallint] NOT NULL," + _
        "	[dd_vett] [smallint] NOT NULL," + _
        "   [dd_impbus] [varchar](1) NOT NULL," + _
        "   [dd_dtimp] [datetime] NULL," + _
        "   [dd_conto] [int] NOT NULL," + _
        "   [dd_coddest] [int] NOT NULL," + _
        " CONSTRAINT [PK_destdivx] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "   [dd_contox] ASC," + _
        "   [dd_coddestx] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" + vbCrLf + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Ditta' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'codditt'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Cliente App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_contox'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Destinazione App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_coddestx'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_dtins'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 1 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_nomdest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descr 1 Ragione Sociale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_nomdest2'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_inddest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Cap destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_capdest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Localita'' destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_locdest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Provincia Destinazione' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_prodest'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'stato' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_stato'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Telefono' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_telef'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Num. fax' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_faxtlx'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Indirizzo posta elettronica' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_email'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note Lunghe' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_note'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Zona Cliente' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_codzona'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Vettore abituale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_vett'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Importato sul gestionale, S/N (settato a ''S'' da Business)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_impbus'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data importazione sul gestionale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_dtimp'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice cliente creato da Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_conto'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Destinazione creata da Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'destdivx', @level2type=N'COLUMN',@level2name=N'dd_coddest'" + vbCrLf + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_contox]  DEFAULT ((' ')) FOR [dd_contox]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_coddestx]  DEFAULT ((' ')) FOR [dd_coddestx]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_dtins]  DEFAULT ('1900/1/1') FOR [dd_dtins]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_codzona]  DEFAULT ((0)) FOR [dd_codzona]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_vett]  DEFAULT ((0)) FOR [dd_vett]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_impbus]  DEFAULT ('N') FOR [dd_impbus]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_conto]  DEFAULT ((0)) FOR [dd_conto]" + vbCrLf + _
        "ALTER TABLE [dbo].[destdivx] ADD  CONSTRAINT [DF_destdivx_dd_coddest]  DEFAULT ((0)) FOR [dd_coddest]"

    ''' <summary>
    ''' This table holds the order lines from the shop, keyed by (codditt, mo_numordx, mo_rigax).
    ''' mo_numordx is varchar(50), the same width as testordx.td_numordx, and the line is tied to
    ''' its header only by that value. No foreign key exists, so deleting a header leaves its lines
    ''' in place. mo_prezzo is money, which keeps four decimal places; mo_quant is float.
    ''' </summary>
    Public Const MOVORDX_CREATE_SCRIPT As String = _
        "CREATE TABLE [dbo].[movordx](" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "	[mo_numordx] [varchar](50) NOT NULL," + _
        "	[mo_rigax] [int] NOT NULL," + _
        "	[mo_dtins] [datetime] NOT NULL," + _
        "	[mo_datcons] [datetime] NOT NULL," + _
        "	[mo_codart] [varchar](18) NOT NULL," + _
        "	[mo_quant] [float] NOT NULL," + _
        "	[mo_prezzo] [money] NOT NULL," + _
        "	[mo_tctaglia] [varchar](5) NOT NULL," + _
        "	[mo_note] [text] NULL ," + _
        "	[mo_magaz] [smallint] NOT NULL," + _
        " CONSTRAINT [PK_movordx] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "	[mo_numordx] ASC," + _
        "	[mo_rigax] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

    ''' <summary>
    ''' This script holds the column descriptions for movordx. Like the other EXEC scripts, it fails
    ''' on a second run because each property already exists.
    ''' </summary>
    Public Const MOVORDX_EXEC_SCRIPT As String = _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Riferimento Impegno App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_numordx' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Riferimento Riga App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_rigax' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_dtins'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data Consegna di riga' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_datcons' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Prodotto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_codart' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Quantità impegnata' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_quant' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Prezzo Unitario Netto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_prezzo' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descrizione taglia' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_tctaglia' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note lunghe di riga' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_note' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Magazzino' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_magaz'"

    ''' <summary>
    ''' Two default names do not follow their columns: DF_movordx_td_numordx sits on mo_numordx and
    ''' DF_movordx_mo_riga sits on mo_rigax. A drop by name has to use these. mo_dtins and
    ''' mo_datcons fall back to 1900/1/1, a date string that reads the same under any day-month
    ''' order.
    ''' </summary>
    Public Const MOVORDX_ALTER_TABLE_SCRIPT As String = _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_td_numordx]  DEFAULT (' ') FOR [mo_numordx]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_riga]  DEFAULT ((0)) FOR [mo_rigax]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_dtins]  DEFAULT ('1900/1/1') FOR [mo_dtins]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_datcons]  DEFAULT ('1900/1/1') FOR [mo_datcons]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_codart]  DEFAULT (' ') FOR [mo_codart]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_quant]  DEFAULT ((0)) FOR [mo_quant]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_prezzo]  DEFAULT ((0)) FOR [mo_prezzo]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_tctaglia]  DEFAULT (' ') FOR [mo_tctaglia]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_magaz]  DEFAULT ((0)) FOR [mo_magaz]"

    ''' <summary>
    ''' This script is the concatenation of MOVORDX_CREATE_SCRIPT, MOVORDX_EXEC_SCRIPT and
    ''' MOVORDX_ALTER_TABLE_SCRIPT. It already includes PK_movordx, so VERS_1_1_MOVORDX_ALTER_TABLE
    ''' fails on a table built from it.
    ''' </summary>
    Public Const MOVORDX_SCRIPT As String = _
        "CREATE TABLE [dbo].[movordx](" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "	[mo_numordx] [varchar](50) NOT NULL," + _
        "	[mo_rigax] [int] NOT NULL," + _
        "	[mo_dtins] [datetime] NOT NULL," + _
        "	[mo_datcons] [datetime] NOT NULL," + _
        "	[mo_codart] [varchar](18) NOT NULL," + _
        "	[mo_quant] [float] NOT NULL," + _
        "	[mo_prezzo] [money] NOT NULL," + _
        "	[mo_tctaglia] [varchar](5) NOT NULL," + _
        "	[mo_note] [text] NULL ," + _
        "	[mo_magaz] [smallint] NOT NULL," + _
        " CONSTRAINT [PK_movordx] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "	[mo_numordx] ASC," + _
        "	[mo_rigax] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" + vbCrLf + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Riferimento Impegno App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_numordx' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Riferimento Riga App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_rigax' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_dtins'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data Consegna di riga' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_datcons' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Prodotto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_codart' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Quantità impegnata' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_quant' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Prezzo Unitario Netto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_prezzo' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Descrizione taglia' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_tctaglia' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note lunghe di riga' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_note' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Magazzino' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'movordx', @level2type=N'COLUMN',@level2name=N'mo_magaz'" + vbCrLf + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_codditt]  DEFAULT ('PROVA') FOR [codditt]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_td_numordx]  DEFAULT (' ') FOR [mo_numordx]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_riga]  DEFAULT ((0)) FOR [mo_rigax]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_dtins]  DEFAULT ('1900/1/1') FOR [mo_dtins]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_datcons]  DEFAULT ('1900/1/1') FOR [mo_datcons]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_codart]  DEFAULT (' ') FOR [mo_codart]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_quant]  DEFAULT ((0)) FOR [mo_quant]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_prezzo]  DEFAULT ((0)) FOR [mo_prezzo]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_tctaglia]  DEFAULT (' ') FOR [mo_tctaglia]" + vbCrLf + _
        "ALTER TABLE [dbo].[movordx] ADD  CONSTRAINT [DF_movordx_mo_magaz]  DEFAULT ((0)) FOR [mo_magaz]"

    ''' <summary>
    ''' The defaults are declared inline with explicit names, so they match the names
    ''' VERS_1_0_RELEASEX_CREATE_TABLE_SCRIPT creates through ALTER. rel_soloditta is varchar(12),
    ''' the width of codditt, and defaults to ''. rel_soloartvis defaults to -1, which lies inside
    ''' the check added by RELEASEX_ALTER_TABLE_SCRIPT. The primary key on (rel_major, rel_minor)
    ''' allows more than one version row; the VERS_1_2 UPDATE expects only one.
    ''' </summary>
    Public Const RELEASEX_CREATE_SCRIPT As String = _
        "CREATE TABLE [dbo].[releasex](" + _
        "	[rel_major] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_major]  DEFAULT ((0))," + _
        "	[rel_minor] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_minor]  DEFAULT ((0))," + _
        "	[rel_soloartvis] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_soloartvis]  DEFAULT ((-1))," + _
        "	[rel_soloditta] [varchar](12) NOT NULL CONSTRAINT [DF_releasex_codditt]  DEFAULT ('')," + _
        " CONSTRAINT [PK_releasex] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[rel_major] ASC," + _
        "   [rel_minor] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY]"

    ''' <summary>
    ''' Per these descriptions, rel_soloartvis -1 means the views show only articles visible to the
    ''' e-commerce side, and 0 means they do not restrict. A non-empty rel_soloditta limits the
    ''' views to that company.
    ''' </summary>
    Public Const RELEASEX_EXEC_SCRIPT As String = _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Flag mostrare nelle viste solo articoli visibile da E-Commerce: -1 - si, 0 - no' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'releasex', @level2type=N'COLUMN',@level2name=N'rel_soloartvis' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Flag: se valorizzato mostrare nelle viste solo i dati della ditta impostata' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'releasex', @level2type=N'COLUMN',@level2name=N'rel_soloditta'"

    ''' <summary>
    ''' The check limits rel_soloartvis to -1 or 0. The second line leaves the constraint enabled
    ''' after WITH CHECK has validated the existing rows.
    ''' </summary>
    Public Const RELEASEX_ALTER_TABLE_SCRIPT As String = _
        "ALTER TABLE [dbo].[releasex] WITH CHECK ADD  CONSTRAINT [CK_releasex_rel_soloartvis] CHECK  (([rel_soloartvis]=(-1) OR [rel_soloartvis]=(0)))" + vbCrLf + _
        "ALTER TABLE [dbo].[releasex] CHECK CONSTRAINT [CK_releasex_rel_soloartvis] "

    ''' <summary>
    ''' This script is the concatenation of RELEASEX_CREATE_SCRIPT, RELEASEX_EXEC_SCRIPT and
    ''' RELEASEX_ALTER_TABLE_SCRIPT. It builds the same layout that VERS_1_3_RECREATE_RELEASEX
    ''' reaches, and it also adds the check and descriptions. Like that script, it inserts no
    ''' version row.
    ''' </summary>
    Public Const RELEASEX_SCRIPT As String = _
    "CREATE TABLE [dbo].[releasex](" + _
    "	[rel_major] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_major]  DEFAULT ((0))," + _
    "	[rel_minor] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_minor]  DEFAULT ((0))," + _
    "	[rel_soloartvis] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_soloartvis]  DEFAULT ((-1))," + _
    "	[rel_soloditta] [varchar](12) NOT NULL CONSTRAINT [DF_releasex_codditt]  DEFAULT ('')," + _
    " CONSTRAINT [PK_releasex] PRIMARY KEY CLUSTERED" + _
    "(" + _
    "	[rel_major] ASC," + _
    "   [rel_minor] ASC" + _
    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
    ") ON [PRIMARY]" + vbCrLf + vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Flag mostrare nelle viste solo articoli visibile da E-Commerce: -1 - si, 0 - no' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'releasex', @level2type=N'COLUMN',@level2name=N'rel_soloartvis' " + vbCrLf + _
    "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Flag: se valorizzato mostrare nelle viste solo i dati della ditta impostata' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'releasex', @level2type=N'COLUMN',@level2name=N'rel_soloditta'" + vbCrLf + vbCrLf + _
    "ALTER TABLE [dbo].[releasex] WITH CHECK ADD  CONSTRAINT [CK_releasex_rel_soloartvis] CHECK  (([rel_soloartvis]=(-1) OR [rel_soloartvis]=(0)))" + vbCrLf + _
    "ALTER TABLE [dbo].[releasex] CHECK CONSTRAINT [CK_releasex_rel_soloartvis] "

    ''' <summary>
    ''' This table receives order headers from the shop, one row per (codditt, td_numordx).
    ''' td_contox and td_coddestx carry the shop's customer and destination codes, matching the keys
    ''' of anagrax and destdivx by value. td_tipork, td_anno, td_serie and td_numord receive the key
    ''' of the document created on the ERP side, and they stay blank or 0 until then. They are the
    ''' same four fields the impegni and ordini views use to join testord to movord.
    ''' </summary>
    Public Const TESTORDX_CREATE_SCRIPT As String = _
        "CREATE TABLE [dbo].[testordx](" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "	[td_numordx] [varchar](50) NOT NULL," + _
        "	[td_contox] [varchar](15) NOT NULL," + _
        "	[td_coddestx] [varchar](15) NOT NULL," + _
        "	[td_dtins] [datetime] NOT NULL," + _
        "	[td_datord] [datetime] NOT NULL," + _
        "	[td_datcons] [datetime] NULL," + _
        "	[td_codpaga] [smallint] NOT NULL," + _
        "	[td_vettor] [smallint] NOT NULL," + _
        "	[td_porto] [varchar](3) NULL," + _
        "	[td_acuradi] [varchar](1) NOT NULL," + _
        "	[td_peso] [float] NOT NULL," + _
        "	[td_pesonetto] [float] NOT NULL," + _
        "	[td_speinc] [money] NOT NULL," + _
        "	[td_speacc] [money] NOT NULL," + _
        "	[td_speimb] [money] NOT NULL," + _
        "	[td_totdoc] [money] NOT NULL," + _
        "	[td_note] [text] NULL," + _
        "	[td_scorpo] [varchar](1) NOT NULL," + _
        "   [td_impbus] [varchar](1) NOT NULL," + _
        "   [td_dtimp] [datetime] NULL," + _
        "   [td_tipork] [varchar](1) NOT NULL," + _
        "   [td_anno] [smallint] NOT NULL," + _
        "   [td_serie] [varchar](3) NOT NULL," + _
        "   [td_numord] [int] NOT NULL," + _
        "   [td_annotco] [smallint] NOT NULL," + _
        "   [td_codstag] [smallint] NOT NULL," + _
        " CONSTRAINT [PK_testordx] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "   [td_numordx] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

    ''' <summary>
    ''' The td_acuradi description lists the codes ' ', 'D', 'M' and 'V', the same set the check in
    ''' TESTORDX_ALTER_TABLE_SCRIPT enforces. Each call fails if the column already has a
    ''' description.
    ''' </summary>
    Public Const TESTORDX_EXEC_SCRIPT As String = _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Riferimento Impegno App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_numordx' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Cliente App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_contox' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Destinazione App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_coddestx' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_dtins'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data ordine' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_datord' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data consegna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_datcons' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Pagamento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_codpaga' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Vettore' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_vettor' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Porto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_porto' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Trasporto a cura di: ''  '' =Nessuno, ''D''=Destinatario, ''M''=Mittente, ''V''=Vettore' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_acuradi' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Peso Totale Lordo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_peso' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Peso Totale Netto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_pesonetto' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Spese Incasso' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_speinc' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Spese Trasporto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_speacc' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Spese Imballo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_speimb' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Totale documento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_totdoc' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note lunghe' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_note' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Prezzi IVA compresa' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_scorpo' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Importato sul gestionale, S/N (settato a ''S'' da Business)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_impbus' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data importazione sul gestionale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_dtimp' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Tipo doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_tipork' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Anno doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_anno' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Serie doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_serie' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Numero doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_numord' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Anno TCO' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_annotco' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Stagione TCO' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_codstag'"

    ''' <summary>
    ''' The two checks limit td_acuradi to ' ', 'D', 'V' or 'M' and td_scorpo to 'S' or 'N'. Their
    ''' defaults, ' ' and 'N', sit inside those sets. If a default is changed to a value outside its
    ''' check, every insert that relies on the default fails. td_contox and td_coddestx are varchar,
    ''' so the numeric default (0) is stored as the text '0', not as the blank used for the matching
    ''' keys of anagrax and destdivx. The default on td_codstag is named DF_testordx_td_annotco1,
    ''' which differs from the DF_testordx_td_codstag name that VERS_0_0_TESTORDX_ALTER_TABLE_SCRIPT
    ''' uses.
    ''' </summary>
    Public Const TESTORDX_ALTER_TABLE_SCRIPT As String = _
        "ALTER TABLE [dbo].[testordx]  WITH CHECK ADD  CONSTRAINT [CK_testordx_td_acuradi] CHECK  (([td_acuradi]=' ' OR [td_acuradi]='D' OR [td_acuradi]='V' OR [td_acuradi]='M')) " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] CHECK CONSTRAINT [CK_testordx_td_acuradi] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx]  WITH CHECK ADD  CONSTRAINT [CK_testordx_td_scorpo] CHECK  (([td_scorpo]='S' OR [td_scorpo]='N')) " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] CHECK CONSTRAINT [CK_testordx_td_scorpo] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_codditt]  DEFAULT ('PROVA') FOR [codditt] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_numordx]  DEFAULT (' ') FOR [td_numordx] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_contox]  DEFAULT ((0)) FOR [td_contox] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_coddestx]  DEFAULT ((0)) FOR [td_coddestx] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_dtins]  DEFAULT ('1900/1/1') FOR [td_dtins]" + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_datord]  DEFAULT ('1900/1/1') FOR [td_datord] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_codpaga]  DEFAULT ((0)) FOR [td_codpaga] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_vettor]  DEFAULT ((0)) FOR [td_vettor] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_acuradi]  DEFAULT (' ') FOR [td_acuradi] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_peso]  DEFAULT ((0)) FOR [td_peso] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_pesonetto]  DEFAULT ((0)) FOR [td_pesonetto] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_speinc]  DEFAULT ((0)) FOR [td_speinc] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_speacc]  DEFAULT ((0)) FOR [td_speacc] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_speimb]  DEFAULT ((0)) FOR [td_speimb] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_totdoc]  DEFAULT ((0)) FOR [td_totdoc] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_scorpo]  DEFAULT ('N') FOR [td_scorpo] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_impbus]  DEFAULT ('N') FOR [td_impbus] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_tipork]  DEFAULT (' ') FOR [td_tipork] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_anno]  DEFAULT ((0)) FOR [td_anno] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_serie]  DEFAULT (' ') FOR [td_serie] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_numord]  DEFAULT ((0)) FOR [td_numord] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_annotco]  DEFAULT ((0)) FOR [td_annotco] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_annotco1]  DEFAULT ((0)) FOR [td_codstag]"

    ''' <summary>
    ''' This script is the concatenation of TESTORDX_CREATE_SCRIPT, TESTORDX_EXEC_SCRIPT and
    ''' TESTORDX_ALTER_TABLE_SCRIPT. It already contains td_annotco and td_codstag, so
    ''' VERS_0_0_TESTORDX_ALTER_TABLE_SCRIPT fails on a table built from it.
    ''' </summary>
    Public Const TESTORDX_SCRIPT As String = _
        "CREATE TABLE [dbo].[testordx](" + _
        "	[codditt] [varchar](12) NOT NULL," + _
        "	[td_numordx] [varchar](50) NOT NULL," + _
        "	[td_contox] [varchar](15) NOT NULL," + _
        "	[td_coddestx] [varchar](15) NOT NULL," + _
        "	[td_dtins] [datetime] NOT NULL," + _
        "	[td_datord] [datetime] NOT NULL," + _
        "	[td_datcons] [datetime] NULL," + _
        "	[td_codpaga] [smallint] NOT NULL," + _
        "	[td_vettor] [smallint] NOT NULL," + _
        "	[td_porto] [varchar](3) NULL," + _
        "	[td_acuradi] [varchar](1) NOT NULL," + _
        "	[td_peso] [float] NOT NULL," + _
        "	[td_pesonetto] [float] NOT NULL," + _
        "	[td_speinc] [money] NOT NULL," + _
        "	[td_speacc] [money] NOT NULL," + _
        "	[td_speimb] [money] NOT NULL," + _
        "	[td_totdoc] [money] NOT NULL," + _
        "	[td_note] [text] NULL," + _
        "	[td_scorpo] [varchar](1) NOT NULL," + _
        "   [td_impbus] [varchar](1) NOT NULL," + _
        "   [td_dtimp] [datetime] NULL," + _
        "   [td_tipork] [varchar](1) NOT NULL," + _
        "   [td_anno] [smallint] NOT NULL," + _
        "   [td_serie] [varchar](3) NOT NULL," + _
        "   [td_numord] [int] NOT NULL," + _
        "   [td_annotco] [smallint] NOT NULL," + _
        "   [td_codstag] [smallint] NOT NULL," + _
        " CONSTRAINT [PK_testordx] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[codditt] ASC," + _
        "   [td_numordx] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" + vbCrLf + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Riferimento Impegno App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_numordx' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Cliente App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_contox' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Destinazione App Esterna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_coddestx' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data inserimento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_dtins'" + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data ordine' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_datord' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data consegna' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_datcons' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Pagamento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_codpaga' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Vettore' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_vettor' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Codice Porto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_porto' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Trasporto a cura di: ''  '' =Nessuno, ''D''=Destinatario, ''M''=Mittente, ''V''=Vettore' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_acuradi' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Peso Totale Lordo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_peso' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Peso Totale Netto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_pesonetto' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Spese Incasso' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_speinc' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Spese Trasporto' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_speacc' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Spese Imballo' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_speimb' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Totale documento' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_totdoc' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Note lunghe' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_note' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Prezzi IVA compresa' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_scorpo' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Importato sul gestionale, S/N (settato a ''S'' da Business)' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_impbus' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Data importazione sul gestionale' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_dtimp' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Tipo doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_tipork' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Anno doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_anno' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Serie doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_serie' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Numero doc. creato in Business' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_numord' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Anno TCO' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_annotco' " + vbCrLf + _
        "EXEC sys.sp_addextendedproperty @name=N'MS_Description', @value=N'Stagione TCO' , @level0type=N'SCHEMA',@level0name=N'dbo', @level1type=N'TABLE',@level1name=N'testordx', @level2type=N'COLUMN',@level2name=N'td_codstag'" + vbCrLf + vbCrLf + _
        "ALTER TABLE [dbo].[testordx]  WITH CHECK ADD  CONSTRAINT [CK_testordx_td_acuradi] CHECK  (([td_acuradi]=' ' OR [td_acuradi]='D' OR [td_acuradi]='V' OR [td_acuradi]='M')) " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] CHECK CONSTRAINT [CK_testordx_td_acuradi] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx]  WITH CHECK ADD  CONSTRAINT [CK_testordx_td_scorpo] CHECK  (([td_scorpo]='S' OR [td_scorpo]='N')) " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] CHECK CONSTRAINT [CK_testordx_td_scorpo] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_codditt]  DEFAULT ('PROVA') FOR [codditt] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_numordx]  DEFAULT (' ') FOR [td_numordx] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_contox]  DEFAULT ((0)) FOR [td_contox] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_coddestx]  DEFAULT ((0)) FOR [td_coddestx] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_dtins]  DEFAULT ('1900/1/1') FOR [td_dtins]" + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_datord]  DEFAULT ('1900/1/1') FOR [td_datord] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_codpaga]  DEFAULT ((0)) FOR [td_codpaga] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_vettor]  DEFAULT ((0)) FOR [td_vettor] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_acuradi]  DEFAULT (' ') FOR [td_acuradi] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_peso]  DEFAULT ((0)) FOR [td_peso] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_pesonetto]  DEFAULT ((0)) FOR [td_pesonetto] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_speinc]  DEFAULT ((0)) FOR [td_speinc] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_speacc]  DEFAULT ((0)) FOR [td_speacc] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_speimb]  DEFAULT ((0)) FOR [td_speimb] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_totdoc]  DEFAULT ((0)) FOR [td_totdoc] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_scorpo]  DEFAULT ('N') FOR [td_scorpo] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_impbus]  DEFAULT ('N') FOR [td_impbus] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_tipork]  DEFAULT (' ') FOR [td_tipork] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_anno]  DEFAULT ((0)) FOR [td_anno] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_serie]  DEFAULT (' ') FOR [td_serie] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_numord]  DEFAULT ((0)) FOR [td_numord] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_annotco]  DEFAULT ((0)) FOR [td_annotco] " + vbCrLf + _
        "ALTER TABLE [dbo].[testordx] ADD  CONSTRAINT [DF_testordx_td_annotco1]  DEFAULT ((0)) FOR [td_codstag]"

    ''' <summary>
    ''' This script adds td_annotco and td_codstag to a testordx that lacks them; it fails if either
    ''' column already exists. A NOT NULL column can be added to a table that already has rows only
    ''' with a DEFAULT in the same statement, and existing rows receive 0. The default on td_codstag
    ''' is named DF_testordx_td_codstag here, but DF_testordx_td_annotco1 in
    ''' TESTORDX_ALTER_TABLE_SCRIPT and TESTORDX_SCRIPT. Its name therefore depends on how the table
    ''' was built, and anything that drops that default by name has to handle both.
    ''' sp_addextendedproperty takes positional arguments here, in the order name, value, level0
    ''' type, level0 name, level1 type, level1 name, level2 type, level2 name.
    ''' </summary>
    Public Const VERS_0_0_TESTORDX_ALTER_TABLE_SCRIPT As String = _
        "ALTER TABLE dbo.testordx ADD td_annotco smallint NOT NULL CONSTRAINT DF_testordx_td_annotco DEFAULT ((0))" + vbCrLf + _
        "EXECUTE sp_addextendedproperty N'MS_Description', N'Anno TCO', N'SCHEMA', N'dbo', N'TABLE', N'testordx', N'COLUMN', N'td_annotco'" + vbCrLf + _
        "ALTER TABLE dbo.testordx ADD td_codstag smallint NOT NULL CONSTRAINT DF_testordx_td_codstag DEFAULT ((0))" + vbCrLf + _
        "EXECUTE sp_addextendedproperty N'MS_Description', N'Stagione TCO', N'SCHEMA', N'dbo', N'TABLE', N'testordx', N'COLUMN', N'td_codstag'"

    ''' <summary>
    ''' This script creates releasex with only the two version columns. The defaults are added by
    ''' separate ALTER statements, under the same names that RELEASEX_CREATE_SCRIPT declares inline.
    ''' Because the defaults belong to the table, the DROP TABLE in VERS_1_3_RECREATE_RELEASEX frees
    ''' those names for reuse. No version row is written here; VERS_1_1_MOVORDX_ALTER_TABLE inserts
    ''' (1,1), and VERS_1_2_DROP_CONSTRAINT expects that row. CREATE TABLE fails if releasex already
    ''' exists.
    ''' </summary>
    Public Const VERS_1_0_RELEASEX_CREATE_TABLE_SCRIPT As String = _
        "CREATE TABLE [dbo].[releasex](" + _
        "[rel_major] [smallint] NOT NULL," + _
        "[rel_minor] [smallint] NOT NULL," + _
        " CONSTRAINT [PK_releasex] PRIMARY KEY CLUSTERED" + _
        "(" + _
        "	[rel_major] ASC," + _
        "   [rel_minor] ASC" + _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        ") ON [PRIMARY]" + vbCrLf + _
        "ALTER TABLE [dbo].[releasex] ADD  CONSTRAINT [DF_releasex_rel_major]  DEFAULT ((0)) FOR [rel_major]" + vbCrLf + _
        "ALTER TABLE [dbo].[releasex] ADD  CONSTRAINT [DF_releasex_rel_minor]  DEFAULT ((0)) FOR [rel_minor]"

    ''' <summary>
    ''' This script adds the primary key on (codditt, mo_numordx, mo_rigax) and records version 1.1.
    ''' With no CLUSTERED or NONCLUSTERED stated, the key is clustered when the table has no
    ''' clustered index yet. The ALTER fails if PK_movordx already exists, as it does on tables
    ''' built by MOVORDX_CREATE_SCRIPT or MOVORDX_SCRIPT. It also fails if any key appears twice in
    ''' the existing rows. The INSERT needs the releasex table from
    ''' VERS_1_0_RELEASEX_CREATE_TABLE_SCRIPT, and a second run fails on the duplicate key (1,1).
    ''' </summary>
    Public Const VERS_1_1_MOVORDX_ALTER_TABLE As String = _
        "ALTER TABLE movordx ADD CONSTRAINT PK_movordx PRIMARY KEY (codditt, mo_numordx, mo_rigax)" + vbCrLf + _
        "INSERT INTO releasex(rel_major,rel_minor) VALUES(1,1)"

    ''' <summary>
    ''' This script drops the check constraints on the three import flags, an_impbus, dd_impbus and
    ''' td_impbus, and moves the version row to 1.2. ALTER TABLE DROP CONSTRAINT raises an error
    ''' when the name does not exist on the table, so each statement needs its constraint present.
    ''' After the drop, the DF_*_impbus defaults of 'N' still apply, but the columns accept any
    ''' single character. The UPDATE has no WHERE, so it rewrites every row of releasex. It relies
    ''' on the table holding exactly the one row (1,1) inserted by VERS_1_1_MOVORDX_ALTER_TABLE.
    ''' With no row it changes nothing, and with two rows the second would collide on the key (1,2).
    ''' </summary>
    Public Const VERS_1_2_DROP_CONSTRAINT As String = _
        "ALTER TABLE anagrax DROP CONSTRAINT CK_anagrax_an_impbus " + vbCrLf + _
        "ALTER TABLE destdivx DROP CONSTRAINT CK_destdivx_dd_impbus " + vbCrLf + _
        "ALTER TABLE testordx DROP CONSTRAINT CK_testordx_td_impbus " + vbCrLf + _
        "UPDATE releasex SET rel_major=1, rel_minor=2"

    ''' <summary>
    ''' This script drops releasex with every row in it, including the version row written by the
    ''' earlier scripts, and then recreates the table with rel_soloartvis and rel_soloditta.
    ''' Dropping first also removes PK_releasex and the DF_releasex_* defaults. Constraint names are
    ''' unique per schema, so the CREATE with the same names could not run while the old table
    ''' existed. The script inserts no row, so releasex is empty afterwards until a version row is
    ''' written again. The new table gets neither CK_releasex_rel_soloartvis nor the column
    ''' descriptions from this script; those come from RELEASEX_ALTER_TABLE_SCRIPT and
    ''' RELEASEX_EXEC_SCRIPT.
    ''' </summary>
    Public Const VERS_1_3_RECREATE_RELEASEX As String = _
        "DROP TABLE releasex " + vbCrLf + _
        "CREATE TABLE [dbo].[releasex](" + _
        " [rel_major] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_major]  DEFAULT ((0))," + _
        " [rel_minor] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_minor]  DEFAULT ((0))," + _
        " [rel_soloartvis] [smallint] NOT NULL CONSTRAINT [DF_releasex_rel_soloartvis]  DEFAULT ((-1))," + _
        " [rel_soloditta] [varchar](12) NOT NULL CONSTRAINT [DF_releasex_codditt]  DEFAULT ('')," + _
        " CONSTRAINT [PK_releasex] PRIMARY KEY CLUSTERED" + _
        " (" + _
        " [rel_major] ASC," + _
        " [rel_minor] ASC" + _
        " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" + _
        " ) ON [PRIMARY]"

    ''' <summary>
    ''' This script sets an_porto to varchar(3), the width the table scripts of this class already
    ''' declare. If any stored value is longer than three characters, the statement stops with a
    ''' truncation error and no row changes.
    ''' </summary>
    Public Const VERS_1_4_ANAGRAX_AUMENTA_LUNGHEZZA_PORTO As String = _
        "ALTER TABLE anagrax ALTER COLUMN an_porto VARCHAR(3)"

#End Region

#End Region

End Class
