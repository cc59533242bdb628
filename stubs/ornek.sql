-- Sample master data: a stand-in for the back office (another program) that enters it.
-- Run after src/AdisyonPOS.sql on a new database (see README).
INSERT INTO tbl_user VALUES (1, 'Garson Ali', 'Evet', 'Evet', 'Evet', 'Evet', 'Evet');
INSERT INTO F01_men_ayar (a_subeid, a_cariid, a_kasaid, a_banka1, a_banka2, a_panelfiltre, a_yazarkasa, a_puan, a_ppuan, a_pytl)
  VALUES (1, 1, 1, 1, 2, 1, 0, 1, 1, 10);
INSERT INTO F01_men_adsyazek VALUES (0, 'Afiyet olsun');
INSERT INTO F01_men_adsyazek VALUES (1, 'Yine bekleriz');

INSERT INTO F01_cari (a_id, a_kod, a_adi, a_ftel, a_fgsm, a_adres, a_bakiye, a_bakiyetur) VALUES (1, 'PESIN', 'Peşin Müşteri', '', '', '', 0, 'B');
INSERT INTO F01_cari (a_id, a_kod, a_adi, a_ftel, a_fgsm, a_adres, a_bakiye, a_bakiyetur) VALUES (2, 'C002', 'Ayşe Yılmaz', '0212 555 11 22', '0532 555 11 22', 'Moda Cad. 5 Kadıköy', 0, 'B');
INSERT INTO F01_cari (a_id, a_kod, a_adi, a_ftel, a_fgsm, a_adres, a_bakiye, a_bakiyetur) VALUES (3, 'C003', 'Mehmet Kaya', '0216 444 33 22', '0533 444 33 22', 'Bağdat Cad. 120', 150, 'B');
INSERT INTO F01_puancari (a_cid, a_tip, a_kpuan) VALUES (2, 1, 40);

INSERT INTO F01_banka VALUES (1, 'Ziraat POS');
INSERT INTO F01_banka VALUES (2, 'Garanti POS');
INSERT INTO F01_doviz VALUES (1, 'TL', 1);
INSERT INTO F01_doviz VALUES (2, 'USD', 34.5);
INSERT INTO F01_doviz VALUES (3, 'EUR', 36.25);
INSERT INTO F01_men_iptalneden VALUES (1, 'Müşteri vazgeçti');
INSERT INTO F01_men_iptalneden VALUES (2, 'Yanlış sipariş');

INSERT INTO F01_men_mutfak VALUES (1, 'Sıcak Mutfak', 1);
INSERT INTO F01_men_mutfak VALUES (2, 'Bar', 1);
INSERT INTO F01_stok VALUES (1, 'S001', 'Mercimek Çorbası', 'Çorbalar', 'ADET', '8690000000011', '', 60, 0, 10, 5);
INSERT INTO F01_stok VALUES (2, 'S002', 'Adana Kebap', 'Ana Yemekler', 'PORSİYON', '8690000000028', '', 280, 250, 10, 15);
INSERT INTO F01_stok VALUES (3, 'S003', 'Kuzu Pirzola', 'Ana Yemekler', 'KG', '2700003', 'TERAZİ', 900, 0, 10, 20);
INSERT INTO F01_stok VALUES (4, 'S004', 'Ayran', 'İçecekler', 'ADET', '8690000000042', '', 30, 0, 10, 1);
INSERT INTO F01_stok VALUES (5, 'S005', 'Çay', 'İçecekler', 'ADET', '8690000000059', '', 15, 0, 10, 1);
INSERT INTO F01_stok VALUES (6, 'S006', 'Künefe', 'Tatlılar', 'ADET', '8690000000066', '', 150, 0, 10, 10);
INSERT INTO F01_men_urunmutfak VALUES (1, 1);
INSERT INTO F01_men_urunmutfak VALUES (2, 1);
INSERT INTO F01_men_urunmutfak VALUES (3, 1);
INSERT INTO F01_men_urunmutfak VALUES (4, 2);
INSERT INTO F01_men_urunmutfak VALUES (5, 2);
INSERT INTO F01_men_urunmutfak VALUES (6, 1);
INSERT INTO F01_men_urunmutfak VALUES (6, 2);
INSERT INTO F01_men_noprint VALUES (2, 5);
INSERT INTO F01_men_menu VALUES (1, 'Kebap Menü');
INSERT INTO F01_men_menudet VALUES (1, 1, 1, 50);
INSERT INTO F01_men_menudet VALUES (1, 2, 1, 240);
INSERT INTO F01_men_menudet VALUES (1, 4, 1, 20);
INSERT INTO F01_men_ozellik VALUES (-1453, '01', 'Az pişmiş');
INSERT INTO F01_men_ozellik VALUES (-1453, '02', 'Acısız');
INSERT INTO F01_men_ozellik VALUES (2, '03', 'Lavaş yerine pilav');

INSERT INTO F01_men_masayer VALUES (1, 'SALON', 'Salon', 1, '', 0);
INSERT INTO F01_men_masayer VALUES (2, 'BAHCE', 'Bahçe', 1, '', 0);
INSERT INTO F01_men_masa (a_id, a_kod, a_adi, a_sube, a_yerid, a_sira, a_x, a_y, a_w, a_h, a_durum) VALUES (1, 'S1', 'Salon 1', 1, 1, 1, 40, 110, 120, 90, 'BOŞ');
INSERT INTO F01_men_masa (a_id, a_kod, a_adi, a_sube, a_yerid, a_sira, a_x, a_y, a_w, a_h, a_durum) VALUES (2, 'S2', 'Salon 2', 1, 1, 2, 190, 110, 120, 90, 'BOŞ');
INSERT INTO F01_men_masa (a_id, a_kod, a_adi, a_sube, a_yerid, a_sira, a_x, a_y, a_w, a_h, a_durum) VALUES (3, 'S3', 'Salon 3', 1, 1, 3, 340, 110, 120, 90, 'BOŞ');
INSERT INTO F01_men_masa (a_id, a_kod, a_adi, a_sube, a_yerid, a_sira, a_x, a_y, a_w, a_h, a_durum) VALUES (4, 'B1', 'Bahçe 1', 1, 2, 4, 40, 110, 120, 90, 'BOŞ');
INSERT INTO F01_men_masa (a_id, a_kod, a_adi, a_sube, a_yerid, a_sira, a_x, a_y, a_w, a_h, a_durum) VALUES (5, 'B2', 'Bahçe 2', 1, 2, 5, 190, 110, 120, 90, 'BOŞ');
