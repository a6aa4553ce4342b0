-- Schema of the module (PostgreSQL): documents, numbering, settings and the tables the codes name.
CREATE TABLE settings (codditt varchar(12) NOT NULL, prog varchar(30) NOT NULL, sezione varchar(50) NOT NULL, sottosez varchar(50) NOT NULL,
  chiave varchar(50) NOT NULL, profilo varchar(50) NOT NULL, valore text, UNIQUE (codditt, prog, sezione, sottosez, chiave, profilo));

-- Document header (parcelle/notule)
CREATE TABLE testparc (codditt varchar(12) NOT NULL, et_tipork char(1) NOT NULL, et_anno int NOT NULL, et_serie varchar(3) NOT NULL, et_numdoc int NOT NULL,
  et_datdoc date, et_conto int DEFAULT 0, et_coddest int DEFAULT 0, et_riferim varchar(50) DEFAULT '', et_note text DEFAULT '',
  et_codpaga int DEFAULT 0, et_datapag date, et_codbanc int DEFAULT 0, et_abi int DEFAULT 0, et_cab int DEFAULT 0,
  et_banc1 varchar(50) DEFAULT '', et_banc2 varchar(50) DEFAULT '', et_codcaus int DEFAULT 0, et_codrtac int DEFAULT 0, et_annoc int DEFAULT 0,
  et_codese int DEFAULT 0, et_controp int DEFAULT 0, et_tipobf int DEFAULT 0, et_dittcli varchar(12) DEFAULT '',
  et_codcfam varchar(6) DEFAULT '', et_codcena int DEFAULT 0, et_commeca int DEFAULT 0, et_subcommeca int DEFAULT 0,
  et_flspegen char(1) DEFAULT 'N', et_perspegen numeric(9,4) DEFAULT 0, et_flcascom char(1) DEFAULT 'N', et_cascom numeric(9,4) DEFAULT 0,
  et_percomp numeric(9,4) DEFAULT 0, et_perrite numeric(9,4) DEFAULT 0, et_flboll char(1) DEFAULT 'N', et_flspinc char(1) DEFAULT 'N',
  et_versrt char(1) DEFAULT 'N', et_vistato char(1) DEFAULT 'N', et_dtinc date,
  et_compens numeric(18,2) DEFAULT 0, et_spegen numeric(18,2) DEFAULT 0, et_nonsoggiva numeric(18,2) DEFAULT 0, et_nonsogg numeric(18,2) DEFAULT 0,
  et_bolli numeric(18,2) DEFAULT 0, et_speinc numeric(18,2) DEFAULT 0, et_totimpon numeric(18,2) DEFAULT 0, et_totimp numeric(18,2) DEFAULT 0,
  et_totdoc numeric(18,2) DEFAULT 0, et_ritenut numeric(18,2) DEFAULT 0, et_altriprev numeric(18,2) DEFAULT 0,
  et_totaccscal numeric(18,2) DEFAULT 0, et_totacceva numeric(18,2) DEFAULT 0, et_pagato numeric(18,2) DEFAULT 0, et_abbuono numeric(18,2) DEFAULT 0,
  et_alfpar varchar(3) DEFAULT ' ', et_numpar int DEFAULT 0, et_annpar int DEFAULT 0, et_datpar date,
  et_alffat varchar(3) DEFAULT ' ', et_numfat int DEFAULT 0, et_annfat int DEFAULT 0, et_datfat date, et_tiporkfat char(1) DEFAULT ' ',
  et_flfatt char(1) DEFAULT 'N', et_ftacc char(1) DEFAULT 'N', et_flcont char(1) DEFAULT 'N',
  et_datregef date, et_numregef int DEFAULT 0, et_nregiva int DEFAULT 0, et_numprot int DEFAULT 0, et_rtprogr int DEFAULT 0,
  et_datregin date, et_numrgin int DEFAULT 0,
  et_andescr1 varchar(50) DEFAULT '', et_andescr2 varchar(50) DEFAULT '', et_anindir varchar(50) DEFAULT '', et_ancap varchar(9) DEFAULT '',
  et_ancitta varchar(50) DEFAULT '', et_anprov varchar(2) DEFAULT '', et_ancodfis varchar(16) DEFAULT '',
  et_tippaga_1 int DEFAULT 0, et_datsca_1 date, et_impsca_1 numeric(18,2) DEFAULT 0, et_tippaga_2 int DEFAULT 0, et_datsca_2 date, et_impsca_2 numeric(18,2) DEFAULT 0,
  et_tippaga_3 int DEFAULT 0, et_datsca_3 date, et_impsca_3 numeric(18,2) DEFAULT 0, et_tippaga_4 int DEFAULT 0, et_datsca_4 date, et_impsca_4 numeric(18,2) DEFAULT 0,
  et_tippaga_5 int DEFAULT 0, et_datsca_5 date, et_impsca_5 numeric(18,2) DEFAULT 0,
  PRIMARY KEY (codditt, et_tipork, et_anno, et_serie, et_numdoc));

-- Document rows
CREATE TABLE movpar (codditt varchar(12) NOT NULL, mm_tipork char(1) NOT NULL, mm_anno int NOT NULL, mm_serie varchar(3) NOT NULL, mm_numdoc int NOT NULL,
  mm_riga int NOT NULL, mm_codvpar varchar(8) DEFAULT '', mm_descr varchar(50) DEFAULT '', mm_unmis varchar(3) DEFAULT '', mm_tipoinp char(1) DEFAULT 'V',
  mm_tiporiga char(1) DEFAULT 'C', mm_quant numeric(18,3) DEFAULT 0, mm_prezzo numeric(18,5) DEFAULT 0, mm_scont1 numeric(9,4) DEFAULT 0,
  mm_scont2 numeric(9,4) DEFAULT 0, mm_scont3 numeric(9,4) DEFAULT 0, mm_valore numeric(18,2) DEFAULT 0, mm_codiva int DEFAULT 0, mm_controp int DEFAULT 0,
  mm_note text DEFAULT '', mm_stasino char(1) DEFAULT 'S', mm_mariga int DEFAULT 0, mm_codcfam varchar(6) DEFAULT '', mm_commeca int DEFAULT 0,
  mm_subcommeca int DEFAULT 0, mm_contocontr int DEFAULT 0, mm_codcena int DEFAULT 0, mm_datini date, mm_datfin date,
  mm_actipo char(1) DEFAULT ' ', mm_acanno int DEFAULT 0, mm_acserie varchar(3) DEFAULT ' ', mm_acnum int DEFAULT 0,
  mm_contropac int DEFAULT 0, mm_contoconac int DEFAULT 0,
  PRIMARY KEY (codditt, mm_tipork, mm_anno, mm_serie, mm_numdoc, mm_riga));

-- Numbering: next free number = tb_numprog + 1 for document type, series and year
CREATE TABLE tabnuma (codditt varchar(12) NOT NULL, tb_numtipo varchar(3) NOT NULL, tb_numserie varchar(3) NOT NULL, tb_numcodl int NOT NULL,
  tb_numprog int DEFAULT 0, PRIMARY KEY (codditt, tb_numtipo, tb_numserie, tb_numcodl));

-- Company parameters of the fee module (Personalizzazione parcellazione)
CREATE TABLE tabpepa (codditt varchar(12) NOT NULL PRIMARY KEY, tb_perspegen numeric(9,4) DEFAULT 0, tb_cascom numeric(9,4) DEFAULT 0,
  tb_percomp numeric(9,4) DEFAULT 100, tb_perrite numeric(9,4) DEFAULT 0, tb_percenas numeric(9,4) DEFAULT 0, tb_codvparsa varchar(8) DEFAULT ' ',
  tb_conclpriv int DEFAULT 0, tb_flboll char(1) DEFAULT 'N', tb_flspinc char(1) DEFAULT 'N');

-- Stamp duty: tb_importo is due when the amount outside VAT is at least tb_impda
CREATE TABLE tabbolli (codditt varchar(12) NOT NULL, tb_impda numeric(18,2) NOT NULL, tb_importo numeric(18,2) DEFAULT 0, PRIMARY KEY (codditt, tb_impda));

CREATE TABLE anagra (codditt varchar(12) NOT NULL, an_conto int NOT NULL, an_tipo char(1) DEFAULT 'C', an_descr1 varchar(50) DEFAULT '',
  an_descr2 varchar(50) DEFAULT '', an_indir varchar(50) DEFAULT '', an_cap varchar(9) DEFAULT '', an_citta varchar(50) DEFAULT '',
  an_prov varchar(2) DEFAULT '', an_codfis varchar(16) DEFAULT '', an_pariva varchar(16) DEFAULT '', an_note2 text DEFAULT '',
  an_codpaga int DEFAULT 0, an_codbanc int DEFAULT 0, an_abi int DEFAULT 0, an_cab int DEFAULT 0, an_codese int DEFAULT 0,
  an_flrite char(1) DEFAULT 'N', an_coddest int DEFAULT 0, PRIMARY KEY (codditt, an_conto));
CREATE TABLE destdiv (codditt varchar(12) NOT NULL, dd_conto int NOT NULL, dd_coddest int NOT NULL, dd_nomdest varchar(50) DEFAULT '',
  dd_locdest varchar(50) DEFAULT '', dd_note text DEFAULT '', PRIMARY KEY (codditt, dd_conto, dd_coddest));
CREATE TABLE anagbanc (codditt varchar(12) NOT NULL, ab_conto int NOT NULL, ab_abi int NOT NULL, ab_cab int NOT NULL,
  ab_banc1 varchar(50) DEFAULT '', ab_banc2 varchar(50) DEFAULT '', PRIMARY KEY (codditt, ab_conto, ab_abi, ab_cab));
CREATE TABLE commess (codditt varchar(12) NOT NULL, co_comme int NOT NULL, co_descr1 varchar(50) DEFAULT '', PRIMARY KEY (codditt, co_comme));
CREATE TABLE subcomm (codditt varchar(12) NOT NULL, sc_comme int NOT NULL, sc_subcomm int NOT NULL, sc_descr varchar(50) DEFAULT '',
  PRIMARY KEY (codditt, sc_comme, sc_subcomm));
CREATE TABLE tababi (codditt varchar(12) NOT NULL, tb_codabi int NOT NULL, tb_desabi varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codabi));
CREATE TABLE tabcab (codditt varchar(12) NOT NULL, tb_codabi int NOT NULL, tb_codcab int NOT NULL, tb_descab varchar(50) DEFAULT '',
  PRIMARY KEY (codditt, tb_codabi, tb_codcab));
CREATE TABLE tabbanc (codditt varchar(12) NOT NULL, tb_codbanc int NOT NULL, tb_desbanc varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codbanc));
CREATE TABLE tabcaur (codditt varchar(12) NOT NULL, tb_codcaur int NOT NULL, tb_descaur varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codcaur));
CREATE TABLE tabcena (codditt varchar(12) NOT NULL, tb_codcena int NOT NULL, tb_descena varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codcena));
CREATE TABLE tabcfam (codditt varchar(12) NOT NULL, tb_codcfam varchar(6) NOT NULL, tb_descfam varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codcfam));
CREATE TABLE tabciva (codditt varchar(12) NOT NULL, tb_codciva int NOT NULL, tb_desciva varchar(50) DEFAULT '', tb_aliq numeric(9,4) DEFAULT 0,
  PRIMARY KEY (codditt, tb_codciva));
CREATE TABLE tabcont (codditt varchar(12) NOT NULL, tb_codcont int NOT NULL, tb_descont varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codcont));
CREATE TABLE tabpaga (codditt varchar(12) NOT NULL, tb_codpaga int NOT NULL, tb_despaga varchar(50) DEFAULT '', tb_decpaga int DEFAULT 0,
  tb_speinc numeric(18,2) DEFAULT 0, PRIMARY KEY (codditt, tb_codpaga));
CREATE TABLE tabrtac (codditt varchar(12) NOT NULL, tb_codrtac int NOT NULL, tb_desrtac varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codrtac));
CREATE TABLE tabtpbf (codditt varchar(12) NOT NULL, tb_codtpbf int NOT NULL, tb_destpbf varchar(50) DEFAULT '', PRIMARY KEY (codditt, tb_codtpbf));
-- Fee items: tb_tipoinp V value, Q quantity, P quantity and price, X quantity and value;
-- tb_tiporiga C fee, K professional fund, S general expenses, N/T advanced expenses
CREATE TABLE tabvpar (codditt varchar(12) NOT NULL, tb_codvpar varchar(8) NOT NULL, tb_desvpar varchar(50) DEFAULT '', tb_unmis varchar(3) DEFAULT '',
  tb_tipoinp char(1) DEFAULT 'V', tb_tiporiga char(1) DEFAULT 'C', tb_prezzo numeric(18,5) DEFAULT 0, tb_codiva int DEFAULT 0, tb_controp int DEFAULT 0,
  PRIMARY KEY (codditt, tb_codvpar));
-- Activities to invoice (ZOOMMOVATT): ma_flfatt 'S' once invoiced; ma_tipork..ma_riga the document row they went into
CREATE TABLE movatt (codditt varchar(12) NOT NULL, ma_progr int NOT NULL, ma_data date, ma_conto int DEFAULT 0, ma_comme int DEFAULT 0,
  ma_descr varchar(50) DEFAULT '', ma_codvpar varchar(8) DEFAULT '', ma_quant numeric(18,3) DEFAULT 0, ma_prezzo numeric(18,5) DEFAULT 0,
  ma_valore numeric(18,2) DEFAULT 0, ma_flfatt char(1) DEFAULT 'N', ma_tipork char(1) DEFAULT ' ', ma_anno int DEFAULT 0,
  ma_serie varchar(3) DEFAULT ' ', ma_numdoc int DEFAULT 0, ma_riga int DEFAULT 0, PRIMARY KEY (codditt, ma_progr));
-- Instalments of a payment code: days after the first payment date, share of the amount (%), payment type (1..5 as in FRMPADTSC)
CREATE TABLE tabrpag (codditt varchar(12) NOT NULL, tr_codpaga int NOT NULL, tr_rata int NOT NULL, tr_giorni int DEFAULT 0,
  tr_perc numeric(9,4) DEFAULT 0, tr_tippaga int DEFAULT 3, PRIMARY KEY (codditt, tr_codpaga, tr_rata));
