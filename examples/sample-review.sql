-- 例：ホストで試すための審査（審査コード 1、法人）。examples/bin/Debug/net48/data/ShinsaFormUserdata.sdf に流し込む。
INSERT INTO ShinsaTouroku (ShinsaCode, ShinsaName, Syougou, DaihyouSei, DaihyouMei, HoujinKojin, KessanDate, KessankiTo, Kessanki, KyokaBangou, DaijinChijiCode, CityCode, PostCode, Address, Tel, Keisankijun)
  VALUES (1, '令和6年 経審', '株式会社見本建設', '山田', '太郎', 0, '2024-03-31 00:00:00', '2024-03-31 00:00:00', 12, '12345', 13, '13101', '100-0001', '千代田区千代田1-1', '03-1111-2222', 1);
INSERT INTO KeieiKiboJoukyou (ShinsaCode, ShinseiDate, DaijinChijiCode, KyokaBangou, ShinseiKijunDate, KaishiDate, SyuuryouDate, HoujinKojin, Syougou, DaihyouSei, DaihyouMei, CityCode, PostCode, Address, Tel, JikoShihon)
  VALUES (1, '2024-06-01 00:00:00', 13, '12345', '2024-03-31 00:00:00', '2023-04-01 00:00:00', '2024-03-31 00:00:00', 0, '株式会社見本建設', '山田', '太郎', '13101', '100-0001', '千代田区千代田1-1', '03-1111-2222', 85000);
INSERT INTO Ininjou (ShinsaCode, Jimusyo, Shimei, Tel, Fax) VALUES (1, '鈴木行政書士事務所', '行政書士 鈴木次郎', '03-5555-6666', '03-5555-7777');
INSERT INTO TaisyakuShisan (ShinsaCode, GenkinYokin, UketoriTegata, Misyuukin, Shisyutukin, Zairyou, Tatemono, Toti) VALUES (1, 123456, 23000, 98000, 12000, 3000, 45000, 60000);
INSERT INTO SonekiKeisanSyo (ShinsaCode, KanseiKouji, KengyouUriage, Uriagedaka, KanseiKoujiGenka, UriageGenka) VALUES (1, 520000, 30000, 550000, 430000, 455000);
INSERT INTO KanseiKoujiGenka (ShinsaCode, Zairyouhi, Roumuhi, Gaityuuhi, Keihi, KanseiKoujiGenka) VALUES (1, 120000, 60000, 200000, 50000, 430000);
INSERT INTO KanseiKoujidaka (ShinsaCode, MotoukeFlag, KousyuCode, ShinseiFlg, Tyokuzen4, Tyokuzen3, KijunMae, Kijun) VALUES
  (1, 0, 10, 1, 0, 380000, 410000, 450000), (1, 1, 10, 1, 0, 250000, 260000, 300000),
  (1, 0, 20, 1, 0, 60000, 70000, 70000), (1, 1, 20, 1, 0, 20000, 30000, 40000);
INSERT INTO Gijutusya (ShinsaCode, NameCode, GijutusyaName, Birthday, KousyuCode1, ShikakuCode1, Kousyuu1, GijutusyaKbn, ZenShinseikijunbi, KouhuNo) VALUES
  (1, '001', '佐藤一郎', '1970-04-10 00:00:00', 10, '111', 1, '0', 1, 'A0001'),
  (1, '002', '高橋二郎', '1985-09-01 00:00:00', 20, '112', 2, '0', 0, 'A0002');
INSERT INTO KoujiKeireki (ShinsaCode, KousyuCode, KanseiMisei, KeirekiNo, Tyuumonsya, MotoShita, JVKubun, KoujiName, KoujiGenba, GijutusyaName, Syunin, UkeoiGaku, TyakkouDate, KanseiDate, IsInsatuTaisho) VALUES
  (1, 1, 1, 1, '千代田区', 1, 0, '区道改良工事', '千代田区', '佐藤一郎', 1, 120000, '2023-05-01 00:00:00', '2024-01-31 00:00:00', 1);
