-- Stand-in for the ERP's database: the 43 tables that SytaVan's view scripts read as
-- X_DATABASE_X.dbo.<table>, with just the columns those scripts use, and a few rows that let each
-- filter show. stubs/sqlserver loads it into the database that SYTAVAN_ERP_DB names.
CREATE TABLE listini (codditt VARCHAR(12), lc_codart VARCHAR(50), lc_listino INT, lc_unmis VARCHAR(3), lc_datagg DATETIME, lc_datscad DATETIME, lc_daquant DECIMAL(18,4), lc_aquant DECIMAL(18,4), lc_prezzo DECIMAL(18,4), lc_netto VARCHAR(1), lc_codtpro VARCHAR(3), lc_ultagg DATETIME, lc_tipo VARCHAR(1), lc_codlavo INT, lc_codvalu INT, lc_fase INT, lc_perqta INT, lc_codcas VARCHAR(3), lc_conto INT, lc_coddest INT);
CREATE TABLE artico (codditt VARCHAR(12), ar_codart VARCHAR(50), ar_webvis VARCHAR(1), ar_clascon INT, ar_geslotti VARCHAR(1), ar_gestmatr VARCHAR(1), ar_gescomm VARCHAR(1), ar_gesubic VARCHAR(1), ar_gesfasi VARCHAR(1), ar_flgift VARCHAR(1), ar_forn INT, ar_codalt VARCHAR(50), ar_descr VARCHAR(100), ar_desint VARCHAR(100), ar_unmis VARCHAR(3), ar_confez2 VARCHAR(100), ar_qtacon2 DECIMAL(18,4), ar_unmis2 VARCHAR(3), ar_conver DECIMAL(18,4), ar_codiva INT, ar_pesonet DECIMAL(18,4), ar_pesolor DECIMAL(18,4), ar_datins DATETIME, ar_ultagg DATETIME, ar_oragg INT, ar_codseat INT, ar_webusat VARCHAR(1), ar_webvend VARCHAR(1), ar_codmarc INT, ar_gruppo INT, ar_sotgru INT, ar_famprod INT, ar_gif1 VARCHAR(100), ar_dtorgif1 DATETIME, ar_gif2 VARCHAR(100), ar_dtorgif2 DATETIME, ar_codroot VARCHAR(50), ar_codvar1 VARCHAR(50), ar_codvar2 VARCHAR(50), ar_codvar3 VARCHAR(50), ar_codtagl INT, ar_anno INT, ar_codstag INT, ar_codcla1 INT, ar_codcla2 INT, ar_codcla3 INT, ar_codcla4 INT, ar_codcla5 INT, ar_note TEXT);
CREATE TABLE tablist (codditt VARCHAR(12), tb_ivato VARCHAR(1), tb_deslist VARCHAR(100), tb_codlist INT, tb_webvis VARCHAR(1));
CREATE TABLE anagra (codditt VARCHAR(12), an_conto INT, an_webvis VARCHAR(1), an_tipo VARCHAR(1), an_clascon INT, an_descr1 VARCHAR(100), an_descr2 VARCHAR(100), an_cognome VARCHAR(100), an_nome VARCHAR(100), an_persfg VARCHAR(1), an_codfis VARCHAR(100), an_pariva VARCHAR(100), an_sesso VARCHAR(1), an_datnasc DATETIME, an_citnasc VARCHAR(100), an_pronasc VARCHAR(2), an_stanasc VARCHAR(3), an_indir VARCHAR(100), an_cap VARCHAR(100), an_citta VARCHAR(100), an_prov VARCHAR(2), an_stato VARCHAR(3), an_telef VARCHAR(100), an_faxtlx VARCHAR(100), an_email VARCHAR(100), an_codese INT, an_codpag INT, an_zona INT, an_categ INT, an_codcana INT, an_codling INT, an_listino INT, an_note2 TEXT, an_porto VARCHAR(3), an_vett INT, an_fido DECIMAL(18,4), an_blocco VARCHAR(1), an_ultagg DATETIME, an_codnscol INT);
CREATE TABLE sconti (codditt VARCHAR(12), so_codart VARCHAR(50), so_conto INT, so_clscar INT, so_clscan INT, so_datagg DATETIME, so_datscad DATETIME, so_daquant DECIMAL(18,4), so_aquant DECIMAL(18,4), so_scont1 DECIMAL(18,4), so_scont2 DECIMAL(18,4), so_scont3 DECIMAL(18,4), so_scont4 DECIMAL(18,4), so_scont5 DECIMAL(18,4), so_scont6 DECIMAL(18,4), so_codtpro VARCHAR(3), so_ultagg DATETIME, so_fase INT, so_coddest INT);
CREATE TABLE artpro (codditt VARCHAR(12), ap_codart VARCHAR(50), ap_magaz INT, ap_esist DECIMAL(18,4), ap_ordin DECIMAL(18,4), ap_impeg DECIMAL(18,4), ap_prenot DECIMAL(18,4));
CREATE TABLE tabmaga (codditt VARCHAR(12), tb_codmaga INT, tb_webvis VARCHAR(1), tb_desmaga VARCHAR(100));
CREATE TABLE artprotc (codditt VARCHAR(12), apt_codart VARCHAR(50), apt_magaz INT, apt_esist01 DECIMAL(18,4), apt_esist02 DECIMAL(18,4), apt_esist03 DECIMAL(18,4), apt_esist04 DECIMAL(18,4), apt_esist05 DECIMAL(18,4), apt_esist06 DECIMAL(18,4), apt_esist07 DECIMAL(18,4), apt_esist08 DECIMAL(18,4), apt_esist09 DECIMAL(18,4), apt_esist10 DECIMAL(18,4), apt_esist11 DECIMAL(18,4), apt_esist12 DECIMAL(18,4), apt_esist13 DECIMAL(18,4), apt_esist14 DECIMAL(18,4), apt_esist15 DECIMAL(18,4), apt_esist16 DECIMAL(18,4), apt_esist17 DECIMAL(18,4), apt_esist18 DECIMAL(18,4), apt_esist19 DECIMAL(18,4), apt_esist20 DECIMAL(18,4), apt_esist21 DECIMAL(18,4), apt_esist22 DECIMAL(18,4), apt_esist23 DECIMAL(18,4), apt_esist24 DECIMAL(18,4), apt_ordin01 DECIMAL(18,4), apt_ordin02 DECIMAL(18,4), apt_ordin03 DECIMAL(18,4), apt_ordin04 DECIMAL(18,4), apt_ordin05 DECIMAL(18,4), apt_ordin06 DECIMAL(18,4), apt_ordin07 DECIMAL(18,4), apt_ordin08 DECIMAL(18,4), apt_ordin09 DECIMAL(18,4), apt_ordin10 DECIMAL(18,4), apt_ordin11 DECIMAL(18,4), apt_ordin12 DECIMAL(18,4), apt_ordin13 DECIMAL(18,4), apt_ordin14 DECIMAL(18,4), apt_ordin15 DECIMAL(18,4), apt_ordin16 DECIMAL(18,4), apt_ordin17 DECIMAL(18,4), apt_ordin18 DECIMAL(18,4), apt_ordin19 DECIMAL(18,4), apt_ordin20 DECIMAL(18,4), apt_ordin21 DECIMAL(18,4), apt_ordin22 DECIMAL(18,4), apt_ordin23 DECIMAL(18,4), apt_ordin24 DECIMAL(18,4), apt_impeg01 DECIMAL(18,4), apt_impeg02 DECIMAL(18,4), apt_impeg03 DECIMAL(18,4), apt_impeg04 DECIMAL(18,4), apt_impeg05 DECIMAL(18,4), apt_impeg06 DECIMAL(18,4), apt_impeg07 DECIMAL(18,4), apt_impeg08 DECIMAL(18,4), apt_impeg09 DECIMAL(18,4), apt_impeg10 DECIMAL(18,4), apt_impeg11 DECIMAL(18,4), apt_impeg12 DECIMAL(18,4), apt_impeg13 DECIMAL(18,4), apt_impeg14 DECIMAL(18,4), apt_impeg15 DECIMAL(18,4), apt_impeg16 DECIMAL(18,4), apt_impeg17 DECIMAL(18,4), apt_impeg18 DECIMAL(18,4), apt_impeg19 DECIMAL(18,4), apt_impeg20 DECIMAL(18,4), apt_impeg21 DECIMAL(18,4), apt_impeg22 DECIMAL(18,4), apt_impeg23 DECIMAL(18,4), apt_impeg24 DECIMAL(18,4), apt_prenot01 DECIMAL(18,4), apt_prenot02 DECIMAL(18,4), apt_prenot03 DECIMAL(18,4), apt_prenot04 DECIMAL(18,4), apt_prenot05 DECIMAL(18,4), apt_prenot06 DECIMAL(18,4), apt_prenot07 DECIMAL(18,4), apt_prenot08 DECIMAL(18,4), apt_prenot09 DECIMAL(18,4), apt_prenot10 DECIMAL(18,4), apt_prenot11 DECIMAL(18,4), apt_prenot12 DECIMAL(18,4), apt_prenot13 DECIMAL(18,4), apt_prenot14 DECIMAL(18,4), apt_prenot15 DECIMAL(18,4), apt_prenot16 DECIMAL(18,4), apt_prenot17 DECIMAL(18,4), apt_prenot18 DECIMAL(18,4), apt_prenot19 DECIMAL(18,4), apt_prenot20 DECIMAL(18,4), apt_prenot21 DECIMAL(18,4), apt_prenot22 DECIMAL(18,4), apt_prenot23 DECIMAL(18,4), apt_prenot24 DECIMAL(18,4));
CREATE TABLE tabtagl (codditt VARCHAR(12), tb_codtagl INT, tb_destagl VARCHAR(100), tb_dest01 VARCHAR(10), tb_dest02 VARCHAR(10), tb_dest03 VARCHAR(10), tb_dest04 VARCHAR(10), tb_dest05 VARCHAR(10), tb_dest06 VARCHAR(10), tb_dest07 VARCHAR(10), tb_dest08 VARCHAR(10), tb_dest09 VARCHAR(10), tb_dest10 VARCHAR(10), tb_dest11 VARCHAR(10), tb_dest12 VARCHAR(10), tb_dest13 VARCHAR(10), tb_dest14 VARCHAR(10), tb_dest15 VARCHAR(10), tb_dest16 VARCHAR(10), tb_dest17 VARCHAR(10), tb_dest18 VARCHAR(10), tb_dest19 VARCHAR(10), tb_dest20 VARCHAR(10), tb_dest21 VARCHAR(10), tb_dest22 VARCHAR(10), tb_dest23 VARCHAR(10), tb_dest24 VARCHAR(10));
CREATE TABLE destdiv (codditt VARCHAR(12), dd_conto INT, dd_coddest INT, dd_nomdest VARCHAR(100), dd_nomdest2 VARCHAR(100), dd_inddest VARCHAR(100), dd_capdest VARCHAR(100), dd_locdest VARCHAR(100), dd_prodest VARCHAR(2), dd_stato VARCHAR(3), dd_telef VARCHAR(100), dd_faxtlx VARCHAR(100), dd_email VARCHAR(100), dd_note TEXT, dd_codzona INT, dd_vett INT, dd_turno VARCHAR(100));
CREATE TABLE testord (codditt VARCHAR(12), td_tipork VARCHAR(1), td_anno INT, td_serie VARCHAR(3), td_numord INT, td_conto INT, td_coddest INT, td_riferim VARCHAR(100), td_datord DATETIME, td_flevas VARCHAR(1));
CREATE TABLE movord (codditt VARCHAR(12), mo_tipork VARCHAR(1), mo_anno INT, mo_serie VARCHAR(3), mo_numord INT, mo_codart VARCHAR(50), mo_riga INT, mo_datcons DATETIME, mo_ump VARCHAR(3), mo_quant DECIMAL(18,4), mo_quaeva DECIMAL(18,4), mo_flevas VARCHAR(1), mo_magaz INT);
CREATE TABLE testmag (codditt VARCHAR(12), tm_tipork VARCHAR(1), tm_anno INT, tm_serie VARCHAR(3), tm_numdoc INT, tm_datdoc DATETIME, tm_conto INT, tm_coddest INT, tm_flfatt VARCHAR(1));
CREATE TABLE movmag (codditt VARCHAR(12), mm_tipork VARCHAR(1), mm_anno INT, mm_serie VARCHAR(3), mm_numdoc INT, mm_codart VARCHAR(50), mm_riga INT, mm_ump VARCHAR(3), mm_quant DECIMAL(18,4), mm_magaz INT);
CREATE TABLE articotc (codditt VARCHAR(12), art_codart VARCHAR(50), art_codform VARCHAR(10), art_coddire VARCHAR(10));
CREATE TABLE barcode (codditt VARCHAR(12), bc_codart VARCHAR(50), bc_code VARCHAR(50), bc_unmis VARCHAR(3), bc_tagl VARCHAR(3));
CREATE TABLE artval (codditt VARCHAR(12), ax_codart VARCHAR(50), ax_codvalu INT, ax_descr VARCHAR(100), ax_desint VARCHAR(100));
CREATE TABLE artacce (codditt VARCHAR(12), apa_codart VARCHAR(50), apa_codartas VARCHAR(50), apa_tipo VARCHAR(1));
CREATE TABLE artclas1 (codditt VARCHAR(12), acl_codcla1 INT, acl_descla1 VARCHAR(100), acl_gif1 VARCHAR(100), acl_note1 TEXT);
CREATE TABLE artclas2 (codditt VARCHAR(12), acl_codcla1 INT, acl_codcla2 INT, acl_descla2 VARCHAR(100), acl_gif2 VARCHAR(100), acl_note2 TEXT);
CREATE TABLE artclas3 (codditt VARCHAR(12), acl_codcla1 INT, acl_codcla2 INT, acl_codcla3 INT, acl_descla3 VARCHAR(100), acl_gif3 VARCHAR(100), acl_note3 TEXT);
CREATE TABLE artclas4 (codditt VARCHAR(12), acl_codcla1 INT, acl_codcla2 INT, acl_codcla3 INT, acl_codcla4 INT, acl_descla4 VARCHAR(100), acl_gif4 VARCHAR(100), acl_note4 TEXT);
CREATE TABLE artclas5 (codditt VARCHAR(12), acl_codcla1 INT, acl_codcla2 INT, acl_codcla3 INT, acl_codcla4 INT, acl_codcla5 INT, acl_descla5 VARCHAR(100), acl_gif5 VARCHAR(100), acl_note5 TEXT);
CREATE TABLE artclas1lin (codditt VARCHAR(12), acx_codcla1 INT, acx_codvalu INT, acx_descla VARCHAR(100), acx_note TEXT);
CREATE TABLE artclas2lin (codditt VARCHAR(12), acx_codcla1 INT, acx_codcla2 INT, acx_codvalu INT, acx_descla VARCHAR(100), acx_note TEXT);
CREATE TABLE artclas3lin (codditt VARCHAR(12), acx_codcla1 INT, acx_codcla2 INT, acx_codcla3 INT, acx_codvalu INT, acx_descla VARCHAR(100), acx_note TEXT);
CREATE TABLE artclas4lin (codditt VARCHAR(12), acx_codcla1 INT, acx_codcla2 INT, acx_codcla3 INT, acx_codcla4 INT, acx_codvalu INT, acx_descla VARCHAR(100), acx_note TEXT);
CREATE TABLE artclas5lin (codditt VARCHAR(12), acx_codcla1 INT, acx_codcla2 INT, acx_codcla3 INT, acx_codcla4 INT, acx_codcla5 INT, acx_codvalu INT, acx_descla VARCHAR(100), acx_note TEXT);
CREATE TABLE tabform (codditt VARCHAR(12), tb_codform VARCHAR(10), tb_desform VARCHAR(100));
CREATE TABLE tabdire (codditt VARCHAR(12), tb_coddire VARCHAR(10), tb_desdire VARCHAR(100));
CREATE TABLE tabmarc (codditt VARCHAR(12), tb_codmarc INT, tb_desmarc VARCHAR(100));
CREATE TABLE tabgmer (codditt VARCHAR(12), tb_codgmer INT, tb_desgmer VARCHAR(100), tb_immagine VARCHAR(100));
CREATE TABLE tabsgme (codditt VARCHAR(12), tb_codsgme INT, tb_dessgme VARCHAR(100), tb_codgrupm INT, tb_immagine VARCHAR(100));
CREATE TABLE tabcfam (codditt VARCHAR(12), tb_codcfam INT, tb_descfam VARCHAR(100));
CREATE TABLE tabciva (tb_codciva INT, tb_desciva VARCHAR(100));
CREATE TABLE tabpaga (tb_codpaga INT, tb_despaga VARCHAR(100), tb_tippaga VARCHAR(1), tb_tipincecr VARCHAR(1), tb_webvis VARCHAR(1));
CREATE TABLE tabvett (codditt VARCHAR(12), tb_codvett INT, tb_desvett VARCHAR(100), tb_desvet2 VARCHAR(100));
CREATE TABLE tabport (codditt VARCHAR(12), tb_codport VARCHAR(3), tb_desport VARCHAR(100));
CREATE TABLE tabling (tb_codling INT, tb_desling VARCHAR(100));
CREATE TABLE tabstat (tb_codstat VARCHAR(3), tb_desstat VARCHAR(100), tb_siglaiso VARCHAR(3), tb_datini DATETIME, tb_datfin DATETIME, tb_soppresso VARCHAR(1));
CREATE TABLE tabcana (codditt VARCHAR(12), tb_codcana INT, tb_descana VARCHAR(100));
CREATE TABLE tabseat (codditt VARCHAR(12), tb_codseat INT, tb_desseat VARCHAR(100));
CREATE TABLE tabstag (codditt VARCHAR(12), tb_codstag INT, tb_desstag VARCHAR(100));

-- Articles: A1 visible, A2 hidden from the web, A3 visible but managed by lots (artico drops it).
INSERT INTO artico (codditt, ar_codart, ar_descr, ar_webvis, ar_geslotti, ar_gestmatr, ar_gescomm, ar_gesubic, ar_gesfasi, ar_flgift, ar_forn, ar_clascon, ar_codtagl, ar_ultagg, ar_oragg) VALUES
  ('D1', 'A1', 'Visible article', 'S', 'N', 'N', 'N', 'N', 'N', 'N', 20001, 5, 1, '2026-03-04', 930),
  ('D1', 'A2', 'Hidden article', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 20002, 6, 1, '2026-03-04', 1015),
  ('D1', 'A3', 'Lot-managed article', 'S', 'S', 'N', 'N', 'N', 'N', 'N', 0, 0, 0, '2026-03-04', 0);
INSERT INTO articotc (codditt, art_codart, art_codform, art_coddire) VALUES ('D1', 'A1', 'F1', 'R1');
INSERT INTO barcode (codditt, bc_codart, bc_code, bc_unmis, bc_tagl) VALUES ('D1', 'A1', '8000000000011', 'PZ', ''), ('D1', 'A2', '8000000000028', 'PZ', ''), ('D1', 'A3', '8000000000035', 'PZ', '');
INSERT INTO artval (codditt, ax_codart, ax_codvalu, ax_descr) VALUES ('D1', 'A1', 1, 'Visible article'), ('D1', 'A2', 1, 'Hidden article');
INSERT INTO artacce (codditt, apa_codart, apa_codartas, apa_tipo) VALUES ('D1', 'A1', 'A3', 'A'), ('D1', 'A1', 'A2', 'A');

-- Price lists: 1 visible, 2 hidden; generic prices for both, and a customer's own price.
INSERT INTO tablist (codditt, tb_codlist, tb_deslist, tb_ivato, tb_webvis) VALUES ('D1', 1, 'Web list', 'S', 'S'), ('D1', 2, 'Shop list', 'N', 'N');
INSERT INTO listini (codditt, lc_codart, lc_listino, lc_prezzo, lc_tipo, lc_codlavo, lc_codvalu, lc_fase, lc_perqta, lc_codcas, lc_conto, lc_coddest) VALUES
  ('D1', 'A1', 1, 10.5, ' ', 0, 0, 0, 1, ' ', 0, 0),
  ('D1', 'A1', 2, 9.75, ' ', 0, 0, 0, 1, ' ', 0, 0),
  ('D1', 'A2', 1, 20, ' ', 0, 0, 0, 1, ' ', 0, 0),
  ('D1', 'A1', 0, 8.25, 'C', 0, 0, 0, 1, ' ', 10001, 0),
  ('D1', 'A1', 0, 7.5, 'C', 0, 0, 0, 1, ' ', 10002, 0);

-- Accounts: a visible customer, a hidden customer, the supplier of A1 and the supplier of A2.
INSERT INTO anagra (codditt, an_conto, an_descr1, an_tipo, an_webvis, an_clascon, an_persfg, an_sesso) VALUES
  ('D1', 10001, 'Visible customer', 'C', 'S', 3, 'F', 'M'),
  ('D1', 10002, 'Hidden customer', 'C', 'N', 4, 'G', 'S'),
  ('D1', 20001, 'Supplier of A1', 'F', 'S', 0, 'G', 'S'),
  ('D1', 20002, 'Supplier of A2', 'F', 'S', 0, 'G', 'S');
INSERT INTO destdiv (codditt, dd_conto, dd_coddest, dd_nomdest) VALUES ('D1', 10001, 1, 'Visible customer store'), ('D1', 10002, 1, 'Hidden customer store');
INSERT INTO sconti (codditt, so_codart, so_conto, so_clscar, so_clscan, so_scont1, so_fase, so_coddest) VALUES
  ('D1', 'A1', 10001, 0, 0, 5, 0, 0), ('D1', ' ', 0, 5, 3, 2, 0, 0), ('D1', ' ', 0, 6, 0, 3, 0, 0);

-- Warehouses 1 visible and 2 hidden, sizes with blank slots, stock.
INSERT INTO tabmaga (codditt, tb_codmaga, tb_desmaga, tb_webvis) VALUES ('D1', 1, 'Web warehouse', 'S'), ('D1', 2, 'Back room', 'N');
INSERT INTO tabtagl (codditt, tb_codtagl, tb_destagl, tb_dest01, tb_dest02, tb_dest03, tb_dest04, tb_dest05) VALUES ('D1', 1, 'Letters', 'S', 'M', '  ', 'L', NULL);
INSERT INTO artpro (codditt, ap_codart, ap_magaz, ap_esist) VALUES ('D1', 'A1', 1, 12), ('D1', 'A1', 2, 30), ('D1', 'A2', 1, 4);
INSERT INTO artprotc (codditt, apt_codart, apt_magaz, apt_esist01, apt_esist02, apt_esist04) VALUES ('D1', 'A1', 1, 3, 4, 5), ('D1', 'A1', 2, 1, 1, 1);

-- A customer order (R) and a supplier order (O) with visible and hidden lines; a sale.
INSERT INTO testord (codditt, td_tipork, td_anno, td_serie, td_numord, td_conto, td_datord, td_flevas) VALUES
  ('D1', 'R', 2026, 'A', 1, 10001, '2026-05-02', 'N'), ('D1', 'O', 2026, 'A', 1, 20001, '2026-05-03', 'N');
INSERT INTO movord (codditt, mo_tipork, mo_anno, mo_serie, mo_numord, mo_riga, mo_codart, mo_quant, mo_magaz) VALUES
  ('D1', 'R', 2026, 'A', 1, 1, 'A1', 2, 1), ('D1', 'R', 2026, 'A', 1, 2, 'A2', 1, 1), ('D1', 'O', 2026, 'A', 1, 1, 'A1', 10, 1);
INSERT INTO testmag (codditt, tm_tipork, tm_anno, tm_serie, tm_numdoc, tm_datdoc, tm_conto, tm_flfatt) VALUES ('D1', 'A', 2026, 'A', 7, '2026-05-04', 10001, 'N');
INSERT INTO movmag (codditt, mm_tipork, mm_anno, mm_serie, mm_numdoc, mm_riga, mm_codart, mm_quant, mm_magaz) VALUES ('D1', 'A', 2026, 'A', 7, 1, 'A1', 2, 1), ('D1', 'A', 2026, 'A', 7, 2, 'A2', 1, 1);

-- Classes and lookup tables.
INSERT INTO artclas1 (codditt, acl_codcla1, acl_descla1) VALUES ('D1', 1, 'Class 1');
INSERT INTO artclas2 (codditt, acl_codcla1, acl_codcla2, acl_descla2) VALUES ('D1', 1, 1, 'Class 1.1');
INSERT INTO artclas3 (codditt, acl_codcla1, acl_codcla2, acl_codcla3, acl_descla3) VALUES ('D1', 1, 1, 1, 'Class 1.1.1');
INSERT INTO artclas4 (codditt, acl_codcla1, acl_codcla2, acl_codcla3, acl_codcla4, acl_descla4) VALUES ('D1', 1, 1, 1, 1, 'Class 1.1.1.1');
INSERT INTO artclas5 (codditt, acl_codcla1, acl_codcla2, acl_codcla3, acl_codcla4, acl_codcla5, acl_descla5) VALUES ('D1', 1, 1, 1, 1, 1, 'Class 1.1.1.1.1');
INSERT INTO artclas1lin (codditt, acx_codcla1, acx_codvalu, acx_descla) VALUES ('D1', 1, 2, 'Class one');
INSERT INTO tabform (codditt, tb_codform, tb_desform) VALUES ('D1', 'F1', 'Box');
INSERT INTO tabdire (codditt, tb_coddire, tb_desdire) VALUES ('D1', 'R1', 'North');
INSERT INTO tabmarc (codditt, tb_codmarc, tb_desmarc) VALUES ('D1', 1, 'Brand');
INSERT INTO tabciva (tb_codciva, tb_desciva) VALUES (22, 'VAT 22%');
INSERT INTO tabpaga (tb_codpaga, tb_despaga, tb_tippaga, tb_tipincecr, tb_webvis) VALUES (1, 'Card', 'C', 'N', 'S'), (2, 'Bank draft', 'R', 'N', 'N');
INSERT INTO tabvett (codditt, tb_codvett, tb_desvett) VALUES ('D1', 1, 'Courier');
INSERT INTO tabport (codditt, tb_codport, tb_desport) VALUES ('D1', 'F', 'Free');
INSERT INTO tabling (tb_codling, tb_desling) VALUES (1, 'English');
INSERT INTO tabstat (tb_codstat, tb_desstat, tb_siglaiso, tb_datini, tb_datfin, tb_soppresso) VALUES
  ('IT', 'Italy', 'IT', NULL, NULL, 'N'), ('YU', 'Yugoslavia', 'YU', '1945-11-29', '2003-02-04', 'N'), ('XX', 'Suppressed', 'XX', NULL, NULL, 'S');
INSERT INTO tabcana (codditt, tb_codcana, tb_descana) VALUES ('D1', 1, 'Web');
INSERT INTO tabseat (codditt, tb_codseat, tb_desseat) VALUES ('D1', 1, 'Season item');
INSERT INTO tabstag (codditt, tb_codstag, tb_desstag) VALUES ('D1', 1, 'Summer');
