-- 例：ホストで試すための審査。examples/bin/Debug/net48/data/ShinsaFormUserdata.sdf に流し込む。
-- 1: 株式会社見本建設の令和6年（法人）、2: 同じ会社の令和5年、3: JV を組む別の会社、4: 連結の会社。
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
-- 経営状況（勘定科目 1-24: 当期・前期・前々期）、技術職員数、その他の審査項目
INSERT INTO KeieiKiboJoukyou_Lite (ShinsaCode, Kanjokamoku, AtaiTouki, AtaiChoku2, AtaiChoku3) VALUES
  (1,1,23000,20000,18000),(1,2,98000,90000,85000),(1,3,12000,10000,9000),(1,4,3000,3000,2500),(1,7,105000,100000,95000),
  (1,8,360000,330000,300000),(1,9,30000,28000,25000),(1,10,60000,55000,50000),(1,11,15000,14000,12000),(1,12,150000,0,0),
  (1,13,60000,0,0),(1,14,120000,0,0),(1,15,150000,135000,0),(1,16,520000,0,0),(1,17,30000,0,0),(1,18,95000,0,0),
  (1,19,25000,20000,0),(1,20,800,0,0),(1,21,2500,0,0),(1,22,23000,19000,15000),(1,23,7000,6000,5000),(1,24,6000,5500,5000),
  (2,1,20000,18000,0),(2,2,90000,85000,0),(2,7,100000,95000,0),(2,8,330000,300000,0),(2,12,140000,0,0),(2,13,55000,0,0),
  (2,14,105000,0,0),(2,15,135000,120000,0),(2,16,480000,0,0),(2,17,25000,0,0),(2,18,85000,0,0),(2,19,20000,16000,0),
  (2,20,700,0,0),(2,21,2800,0,0),(2,22,19000,15000,0),(2,23,6000,5000,0),(2,24,5500,5000,0),
  (3,7,60000,55000,0),(3,8,200000,180000,0),(3,12,60000,0,0),(3,13,40000,0,0),(3,14,70000,0,0),(3,15,100000,80000,0),
  (3,16,170000,0,0),(3,17,30000,0,0),(3,18,30000,0,0),(3,19,8000,6000,0),(3,20,500,0,0),(3,21,1500,0,0),(3,22,7000,5000,0),
  (3,23,2000,1400,0),(3,24,2000,1000,0),
  (4,15,90000,85000,0),(4,25,50000,0,0),(4,26,250000,230000,0),(4,27,70000,0,0),(4,28,50000,0,0),(4,29,80000,0,0),
  (4,30,10000,0,0),(4,31,130000,0,0),(4,32,240000,0,0),(4,33,36000,0,0),(4,34,600,0,0),(4,35,1800,0,0),(4,36,9000,0,0),(4,37,12000,8000,0);
INSERT INTO Gijutusya_Lite (ShinsaCode, KousyuCode, Ikkyu, KoushuUke, KanriHosa, Kikan, Nikyu, Sonota) VALUES
  (1,10,3,1,0,1,4,5),(1,20,1,0,0,0,2,1),(2,10,3,1,0,1,3,4),(2,20,1,0,0,0,1,1),(3,10,2,1,0,1,3,4),(3,20,1,0,0,0,1,0),(4,10,2,0,0,0,2,2);
INSERT INTO SonotaShinsa (ShinsaCode, KoyouHoken, KenpoNenkin, KenpoNenkin2, TaisyokuKyousai, ItijikinNenkin, RousaiHosyou, EigyouNensuu, Bousai, EigyouTeishi,
  ShijiSyobun, KansaJuri, KaikeishiSu, KeiriGoukakuSu, KenkyuuKaihatu, WasSaisei, KensetsukikiSu, HasISO9001, HasISO14001, StaffSu, YouthStaffSu, NewYouthStaffSu,
  CPDPoints, GijutusyaSu, LevelupSu, GinousyaSu, KojoTaisyoSu, JoseiNintei, JisedaiNintei, WakamonoNintei, RirekiSochi, EcoAction, RirekiSochiTekiyo) VALUES
  (1,1,1,1,1,2,1, 30,1,2,2,3,0,1,0,2,5, 1,2,20,5,1,300,15,2,10,0, 4,2,2,2,1,0),
  (2,1,1,1,1,2,1, 29,1,2,2,3,0,1,0,2,4, 1,2,18,4,1,250,14,1,10,0, 4,2,2,2,1,0),
  (3,1,1,1,1,2,1, 20,1,2,2,3,0,1,0,2,3, 1,2,10,2,0,150,10,1,10,0, 4,2,2,2,1,0);
INSERT INTO ShinsaTouroku (ShinsaCode, ShinsaName, Syougou, DaihyouSei, DaihyouMei, HoujinKojin, KessanDate, KessankiTo, Kessanki, KyokaBangou, DaijinChijiCode, Keisankijun) VALUES
  (2, '令和5年 経審', '株式会社見本建設', '山田', '太郎', 0, '2023-03-31 00:00:00', '2023-03-31 00:00:00', 12, '12345', 13, 1),
  (3, '令和6年 経審', '有限会社相棒工務店', '田中', '花子', 0, '2024-03-31 00:00:00', '2024-03-31 00:00:00', 12, '23456', 13, 1),
  (4, '令和6年 経審', '見本ホールディングス建設', '佐藤', '一郎', 2, '2024-03-31 00:00:00', '2024-03-31 00:00:00', 12, '34567', 13, 1);
INSERT INTO KanseiKoujidaka (ShinsaCode, MotoukeFlag, KousyuCode, ShinseiFlg, Tyokuzen4, Tyokuzen3, KijunMae, Kijun) VALUES
  (2, 0, 10, 1, 0, 350000, 380000, 410000), (2, 1, 10, 1, 0, 240000, 250000, 260000), (2, 0, 20, 1, 0, 50000, 60000, 70000), (2, 1, 20, 1, 0, 20000, 20000, 30000),
  (3, 0, 10, 1, 0, 80000, 100000, 120000), (3, 1, 10, 1, 0, 20000, 40000, 60000), (3, 0, 20, 1, 0, 10000, 30000, 50000), (3, 1, 20, 1, 0, 0, 10000, 26000),
  (4, 0, 10, 1, 0, 200000, 220000, 240000), (4, 1, 10, 1, 0, 100000, 120000, 140000);
