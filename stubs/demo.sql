-- Stand-in for a company's data (stubs/): the demo company DEMO with customers, codes, fee items,
-- numbering for 2026 and the stamp-duty table.
INSERT INTO settings VALUES ('DEMO', 'BSPABOLL', 'OPZIONI', '.', 'VisNoteContoApertura', ' ', 'S'),
  ('DEMO', 'BSPABOLL', 'OPZIONI', '.', 'ProteggiDocContab', ' ', 'N'),
  ('DEMO', 'BSPABOLL', 'OPZIONI', '.', 'IncremContatoreRiga', ' ', '1');
INSERT INTO tabpepa VALUES ('DEMO', 15, 4, 100, 20, 0, 'ACC', 999, 'S', 'N');
INSERT INTO tabnuma VALUES ('DEMO', '1', ' ', 2026, 0), ('DEMO', '2', ' ', 2026, 0), ('DEMO', '3', ' ', 2026, 0),
  ('DEMO', '4', ' ', 2026, 0), ('DEMO', '5', ' ', 2026, 0), ('DEMO', '1', 'A', 2026, 0);
INSERT INTO tabbolli VALUES ('DEMO', 0, 0), ('DEMO', 77.48, 2);
INSERT INTO tabciva VALUES ('DEMO', 22, 'IVA 22%', 22), ('DEMO', 10, 'IVA 10%', 10), ('DEMO', 15, 'Escluso art.15', 0), ('DEMO', 81, 'Non imponibile art.8', 0);
INSERT INTO tabpaga VALUES ('DEMO', 1, 'Rimessa diretta', 0, 0), ('DEMO', 2, 'Bonifico 30 gg', 4, 0), ('DEMO', 3, 'Ri.Ba. 60 gg', 1, 2.5);
INSERT INTO tabcont VALUES ('DEMO', 4001, 'Ricavi da prestazioni'), ('DEMO', 4002, 'Rimborsi spese'), ('DEMO', 4003, 'Contributo integrativo');
INSERT INTO tabvpar VALUES ('DEMO', 'CONS', 'Consulenza professionale', 'H', 'P', 'C', 80, 22, 4001),
  ('DEMO', 'ONOR', 'Onorario', '', 'V', 'C', 0, 22, 4001),
  ('DEMO', 'PRAT', 'Pratiche', 'N', 'Q', 'C', 50, 22, 4001),
  ('DEMO', 'KM', 'Rimborso chilometrico', 'KM', 'X', 'C', 0, 22, 4001),
  ('DEMO', 'CASSA', 'Contributo cassa previdenza', '', 'V', 'K', 0, 22, 4003),
  ('DEMO', 'SPGEN', 'Spese generali', '', 'V', 'S', 0, 22, 4001),
  ('DEMO', 'ANTIC', 'Spese anticipate dallo studio', '', 'V', 'N', 0, 15, 4002),
  ('DEMO', 'ANTCL', 'Spese anticipate dal cliente', '', 'V', 'T', 0, 15, 4002),
  ('DEMO', 'ACC', 'Storno acconti', '', 'V', 'C', 0, 22, 4001);
INSERT INTO anagra (codditt, an_conto, an_tipo, an_descr1, an_indir, an_cap, an_citta, an_prov, an_codfis, an_pariva, an_note2, an_codpaga, an_codbanc, an_abi, an_cab, an_flrite, an_coddest) VALUES
  ('DEMO', 1001, 'C', 'Rossi S.r.l.', 'Via Roma 1', '20100', 'Milano', 'MI', '01234567890', '01234567890', 'Cliente con pagamenti regolari', 2, 1, 3069, 1600, 'S', 1),
  ('DEMO', 1002, 'C', 'Bianchi Mario', 'Corso Italia 5', '10100', 'Torino', 'TO', 'BNCMRA70A01L219X', '', '', 1, 0, 0, 0, 'N', 0),
  ('DEMO', 1003, 'C', 'Verdi & C. S.n.c.', 'Piazza Duomo 3', '50100', 'Firenze', 'FI', '09876543210', '09876543210', '', 3, 1, 5034, 2800, 'S', 0),
  ('DEMO', 999, 'C', 'Clienti privati', '', '', '', '', '', '', '', 1, 0, 0, 0, 'N', 0);
INSERT INTO destdiv VALUES ('DEMO', 1001, 1, 'Rossi S.r.l. - Sede operativa', 'Monza', 'Consegnare al reparto amministrazione'),
  ('DEMO', 1003, 1, 'Verdi - Magazzino', 'Prato', '');
INSERT INTO anagbanc VALUES ('DEMO', 1001, 3069, 1600, 'Intesa Sanpaolo', 'Milano'), ('DEMO', 1003, 5034, 2800, 'Banco BPM', 'Firenze');
INSERT INTO commess VALUES ('DEMO', 1, 'Consulenza fiscale 2026'), ('DEMO', 2, 'Contenzioso');
INSERT INTO subcomm VALUES ('DEMO', 1, 1, 'Dichiarazioni'), ('DEMO', 1, 2, 'Bilancio');
INSERT INTO tababi VALUES ('DEMO', 3069, 'Intesa Sanpaolo'), ('DEMO', 5034, 'Banco BPM');
INSERT INTO tabcab VALUES ('DEMO', 3069, 1600, 'Milano centro'), ('DEMO', 5034, 2800, 'Firenze');
INSERT INTO tabbanc VALUES ('DEMO', 1, 'Banca dello studio'), ('DEMO', 2, 'Posta');
INSERT INTO tabcaur VALUES ('DEMO', 1, 'Consulenza mensile'), ('DEMO', 2, 'Tenuta contabilita');
INSERT INTO tabcena VALUES ('DEMO', 1, 'Area fiscale'), ('DEMO', 2, 'Area legale');
INSERT INTO tabcfam VALUES ('DEMO', 'FISC', 'Consulenza fiscale'), ('DEMO', 'LEG', 'Consulenza legale');
INSERT INTO tabrtac VALUES ('DEMO', 1, 'Lavoro autonomo'), ('DEMO', 2, 'Provvigioni');
INSERT INTO tabtpbf VALUES ('DEMO', 1, 'Fattura professionale'), ('DEMO', 2, 'Notula');
-- Activities to invoice, instalments of the payment codes, an advance invoice of Rossi and a notula of Verdi.
INSERT INTO movatt (codditt, ma_progr, ma_data, ma_conto, ma_comme, ma_descr, ma_codvpar, ma_quant, ma_prezzo, ma_valore) VALUES
  ('DEMO', 1, '2026-01-12', 1001, 1, 'Consulenza bilancio', 'CONS', 3, 80, 0),
  ('DEMO', 2, '2026-01-20', 1001, 1, 'Pratica camerale', 'PRAT', 2, 50, 0),
  ('DEMO', 3, '2026-02-03', 1001, 2, 'Parere legale', 'ONOR', 0, 0, 400),
  ('DEMO', 4, '2026-02-10', 1003, 0, 'Trasferta cliente', 'KM', 120, 0.5, 0);
INSERT INTO tabrpag VALUES ('DEMO', 1, 1, 0, 100, 3), ('DEMO', 2, 1, 30, 100, 5), ('DEMO', 3, 1, 30, 50, 2), ('DEMO', 3, 2, 60, 50, 2);
INSERT INTO testparc (codditt, et_tipork, et_anno, et_serie, et_numdoc, et_datdoc, et_conto, et_codpaga, et_perrite, et_percomp, et_ftacc,
  et_compens, et_totimpon, et_totimp, et_totdoc, et_ritenut) VALUES
  ('DEMO', '6', 2026, ' ', 1, '2026-01-15', 1001, 2, 20, 100, 'S', 500, 500, 110, 610, 100),
  ('DEMO', '3', 2026, ' ', 1, '2026-02-01', 1003, 1, 20, 100, 'N', 300, 300, 66, 366, 60);
INSERT INTO movpar (codditt, mm_tipork, mm_anno, mm_serie, mm_numdoc, mm_riga, mm_codvpar, mm_descr, mm_valore, mm_codiva, mm_controp) VALUES
  ('DEMO', '6', 2026, ' ', 1, 1, 'ONOR', 'Acconto su consulenza annuale', 500, 22, 4001),
  ('DEMO', '3', 2026, ' ', 1, 1, 'ONOR', 'Assistenza contenzioso', 300, 22, 4001);
UPDATE tabnuma SET tb_numprog = 1 WHERE codditt = 'DEMO' AND tb_numtipo IN ('1', '3') AND tb_numserie = ' ' AND tb_numcodl = 2026;
UPDATE testparc SET et_annoc = et_anno WHERE codditt = 'DEMO';
