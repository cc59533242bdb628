-- AdisyonPOS database: every table and column the program reads or writes.
-- Firm tables carry the KUL.tfrm prefix (F01_), period tables the KUL.tper prefix (F01_01_).
-- Money and quantities are FLOAT (a double, as in SQL Server; REAL would read back as a single), dates and times DATETIME; statuses are the XL_* words.

CREATE TABLE tbl_user (a_id INTEGER PRIMARY KEY, a_adi TEXT, a_acikhesap TEXT, a_iskonto TEXT, a_masabirles TEXT, a_mikdegis TEXT, a_paket TEXT);

-- The terminal's settings for one branch (a_subeid), read at start.
CREATE TABLE F01_men_ayar (a_subeid INTEGER PRIMARY KEY, a_cariid INTEGER, a_kasaid INTEGER, a_banka1 INTEGER, a_banka2 INTEGER,
  a_panelfiltre INTEGER DEFAULT 1, a_yazarkasa INTEGER DEFAULT 0, a_puan INTEGER DEFAULT 0, a_ppuan FLOAT DEFAULT 0, a_pytl FLOAT DEFAULT 0,
  a_kpuan FLOAT DEFAULT 0, a_puanyer INTEGER DEFAULT 0);
-- The lines printed under every bill (ADISYONYAZEKLE).
CREATE TABLE F01_men_adsyazek (a_sira INTEGER, a_metin TEXT);

CREATE TABLE F01_cari (a_id INTEGER PRIMARY KEY, a_kod TEXT, a_adi TEXT, a_ftel TEXT, a_fgsm TEXT, a_adres TEXT, a_bakiye FLOAT DEFAULT 0, a_bakiyetur TEXT);
CREATE TABLE F01_banka (a_id INTEGER PRIMARY KEY, a_adi TEXT);
CREATE TABLE F01_doviz (a_id INTEGER PRIMARY KEY, a_adi TEXT, a_kur FLOAT);

CREATE TABLE F01_stok (a_id INTEGER PRIMARY KEY, a_kod TEXT, a_adi TEXT, a_grup TEXT, a_birim TEXT, a_barkod TEXT, a_bartip TEXT,
  a_satfiyat FLOAT DEFAULT 0, a_iskfiyat FLOAT DEFAULT 0, a_sakdvor FLOAT DEFAULT 0, a_xursur FLOAT DEFAULT 0);
CREATE TABLE F01_men_mutfak (a_id INTEGER PRIMARY KEY, a_adi TEXT, a_sube INTEGER);
CREATE TABLE F01_men_urunmutfak (a_sid INTEGER, a_mid INTEGER);
-- Kitchen and stock pairs that print no kitchen slip.
CREATE TABLE F01_men_noprint (a_mid INTEGER, a_sid INTEGER);
CREATE TABLE F01_men_menu (a_id INTEGER PRIMARY KEY, a_adi TEXT);
CREATE TABLE F01_men_menudet (a_id INTEGER, a_sid INTEGER, a_mik FLOAT, a_fiyat FLOAT);
-- Features offered for a product (a_sid), or for every product (a_sid -1453).
CREATE TABLE F01_men_ozellik (a_sid INTEGER, a_kod TEXT, a_adi TEXT);

CREATE TABLE F01_men_masayer (a_id INTEGER PRIMARY KEY, a_kod TEXT, a_adi TEXT, a_sube INTEGER, a_harita TEXT, a_gec_mut INTEGER DEFAULT 0);
CREATE TABLE F01_men_masa (a_id INTEGER PRIMARY KEY, a_kod TEXT, a_adi TEXT, a_sube INTEGER, a_yerid INTEGER, a_sira INTEGER,
  a_t INTEGER, a_x INTEGER, a_y INTEGER, a_w INTEGER, a_h INTEGER, a_r INTEGER, a_durum TEXT, a_adsbas INTEGER DEFAULT 0,
  a_adsnosu INTEGER DEFAULT 0, a_kisisay INTEGER DEFAULT 0, a_acsaat DATETIME);
CREATE TABLE F01_men_masbir (a_amid INTEGER, a_ymid INTEGER);

-- A bill: open while a_durum is 0; a_kilit is the user who has it open (0 none).
CREATE TABLE F01_men_adisyonmas (a_id INTEGER PRIMARY KEY, a_mid INTEGER, a_tarih DATETIME, a_saat DATETIME, a_userid INTEGER,
  a_cid INTEGER, a_subeid INTEGER, a_durum INTEGER DEFAULT 0, a_not TEXT, a_kilit INTEGER DEFAULT 0);
CREATE TABLE F01_men_adisyon (a_yildiz TEXT, a_mid INTEGER, a_sira INTEGER, a_sid INTEGER, a_adet INTEGER, a_porsiyon FLOAT, a_mik FLOAT,
  a_brf FLOAT, a_tut FLOAT, a_tarih DATETIME, a_saat DATETIME, a_userid INTEGER, a_not TEXT, a_durum TEXT, a_yer TEXT, a_cid INTEGER,
  a_subeid INTEGER, a_mutfakid INTEGER, a_rezervasyonid INTEGER, a_satdurum INTEGER, a_iskoran FLOAT, a_isktutar FLOAT,
  a_master_id INTEGER, a_mali INTEGER, a_refsira INTEGER);
CREATE TABLE F01_men_iptalneden (a_id INTEGER PRIMARY KEY, a_adi TEXT);
-- Cancelled lines, with the reason, the user and the time.
CREATE TABLE F01_men_iptal (a_mid INTEGER, a_master_id INTEGER, a_sira INTEGER, a_sid INTEGER, a_adet INTEGER, a_mik FLOAT, a_tut FLOAT,
  a_nedenid INTEGER, a_userid INTEGER, a_tarih DATETIME, a_saat DATETIME);

CREATE TABLE F01_puancari (a_cid INTEGER, a_tip INTEGER, a_kpuan FLOAT DEFAULT 0, a_hpuan FLOAT DEFAULT 0, a_adsid INTEGER, a_tarih DATETIME);
-- A closed sale (a_gc "C") and its payments.
CREATE TABLE F01_01_stkhmas (a_id INTEGER PRIMARY KEY, a_gc TEXT, a_tur TEXT, a_cid INTEGER, a_adsid INTEGER, a_mid INTEGER,
  a_tutar FLOAT, a_iskonto FLOAT, a_net FLOAT, a_personelid INTEGER, a_subeid INTEGER, a_tarih DATETIME, a_saat DATETIME);
CREATE TABLE F01_01_tahsilat (a_adsid INTEGER, a_tur TEXT, a_dovizid INTEGER, a_bankaid INTEGER, a_tutar FLOAT, a_kur FLOAT, a_tltutar FLOAT);
