-- MLBDataEdit database: run by the build with sqlite3 to make MLBData.mdf beside the program.
PRAGMA journal_mode=WAL;
CREATE TABLE 試合結果 (ＩＤ int, 日付 nvarchar(50) COLLATE NOCASE, 球場 nvarchar(50) COLLATE NOCASE, 試合ＩＤ nvarchar(50) COLLATE NOCASE, チーム nvarchar(50) COLLATE NOCASE, 回 int, 打順 int, 打者 nvarchar(50) COLLATE NOCASE, 打種 nvarchar(50) COLLATE NOCASE, 結果 nvarchar(50) COLLATE NOCASE, 方向 nvarchar(50) COLLATE NOCASE, 盗塁 int, 自死 int, 打点 int, 得点 int, 一塁 int, 二塁 int, 三塁 int, ＬＯＢ int, ＯＵＴ数 int, 守備 nvarchar(50) COLLATE NOCASE, 投手 nvarchar(50) COLLATE NOCASE);
CREATE TABLE 試合日程 (ＩＤ INTEGER PRIMARY KEY AUTOINCREMENT, 日付 nvarchar(50) COLLATE NOCASE, 試合ＩＤ nvarchar(50) COLLATE NOCASE, 球場 nvarchar(50) COLLATE NOCASE, 先攻Team nvarchar(50) COLLATE NOCASE, 後攻Team nvarchar(50) COLLATE NOCASE, 先攻得点 int, 後攻得点 int, 開始ＩＤ int, 終了ＩＤ int);
CREATE TABLE 球場 (ID INTEGER PRIMARY KEY AUTOINCREMENT, Stadium nvarchar(50) COLLATE NOCASE, Team nvarchar(50) COLLATE NOCASE, City nvarchar(50) COLLATE NOCASE, Surface nvarchar(50) COLLATE NOCASE, Roof nvarchar(50) COLLATE NOCASE);
CREATE TABLE 球団マスタ (TeamName nvarchar(50) COLLATE NOCASE, League nvarchar(50) COLLATE NOCASE, TeamID nvarchar(50) COLLATE NOCASE, MasterDB nvarchar(50) COLLATE NOCASE, LineupDB nvarchar(50) COLLATE NOCASE);
CREATE TABLE 選手マスタ (登録番号 INTEGER PRIMARY KEY AUTOINCREMENT, セカンドネーム nvarchar(50) COLLATE NOCASE, フルネーム nvarchar(50) COLLATE NOCASE, 略称 nvarchar(50) COLLATE NOCASE, 守備 nvarchar(50) COLLATE NOCASE, 打撃 nvarchar(50) COLLATE NOCASE, 送球 nvarchar(50) COLLATE NOCASE, 背番号 int, 所属球団 nvarchar(50) COLLATE NOCASE, 所属球団２ nvarchar(50) COLLATE NOCASE, 所属球団３ nvarchar(50) COLLATE NOCASE, 備考 nvarchar(50) COLLATE NOCASE, 生年月日 nvarchar(50) COLLATE NOCASE);
CREATE TABLE 成績集計マスタ (ＩＤ int, Player nvarchar(50) COLLATE NOCASE, GameSu int, TeamSu int, Team nvarchar(50) COLLATE NOCASE, Team1 nvarchar(50) COLLATE NOCASE, Team2 nvarchar(50) COLLATE NOCASE, Team3 nvarchar(50) COLLATE NOCASE, Team4 nvarchar(50) COLLATE NOCASE, TeamID int, TeamID1 int, TeamID2 int, TeamID3 int, TeamID4 int);
CREATE TABLE 成績集計結果0 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果1 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果2 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果3 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果4 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果5 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果6 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果7 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果8 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 成績集計結果9 (ＩＤ int, Dasuu int, Gida int, Gihi int, Tokuten int, RBI int, Hits int, Niruida int, Sanruida int, Honruida int, Sansin int, Tourui int, TouruiSi int, Sikyuu int, Grounded int, Flied int, DoubleP int, HitByP int, Keien int);
CREATE TABLE 打撃傾向集計 (ＩＤ int, GK1 int, GK2 int, GKS int, GK3 int, GKC int, GKP int, FKR int, FKC int, FKL int, PKC int, PKP int, PK1 int, PK2 int, PKS int, PK3 int, SWI int, LOK int, LOB int, INF int, RHit int, RCHit int, CHit int, LCHit int, LHit int, RPBA int, LPBA int, R_AB int, L_AB int);
CREATE TABLE 成績集計Ｉｎｄｅｘ (記録日 nvarchar(50) COLLATE NOCASE, ＭａｘＩＤ int, ＬａｔｅｓｔＤａｔｅ nvarchar(50) COLLATE NOCASE);
CREATE TABLE 成績集計Ｉｎｄｅｘ２ (記録日 nvarchar(50) COLLATE NOCASE, ＭａｘＩＤ int, ＬａｔｅｓｔＤａｔｅ nvarchar(50) COLLATE NOCASE);
INSERT INTO 球団マスタ (TeamName, League, TeamID, MasterDB, LineupDB) VALUES
('Baltimore Orioles', 'AL', 'BAL', 'BALMaster', 'BALLineup'),
('Boston Red Sox', 'AL', 'BOS', 'BOSMaster', 'BOSLineup'),
('New York Yankees', 'AL', 'NYY', 'NYYMaster', 'NYYLineup'),
('Tampa Bay Rays', 'AL', 'TB', 'TBMaster', 'TBLineup'),
('Toronto Blue Jays', 'AL', 'TOR', 'TORMaster', 'TORLineup'),
('Chicago White Sox', 'AL', 'CWS', 'CWSMaster', 'CWSLineup'),
('Cleveland Indians', 'AL', 'CLE', 'CLEMaster', 'CLELineup'),
('Detroit Tigers', 'AL', 'DET', 'DETMaster', 'DETLineup'),
('Kansas City Royals', 'AL', 'KC', 'KCMaster', 'KCLineup'),
('Minnesota Twins', 'AL', 'MIN', 'MINMaster', 'MINLineup'),
('Los Angeles Angels', 'AL', 'LAA', 'LAAMaster', 'LAALineup'),
('Oakland Athletics', 'AL', 'OAK', 'OAKMaster', 'OAKLineup'),
('Seattle Mariners', 'AL', 'SEA', 'SEAMaster', 'SEALineup'),
('Texas Rangers', 'AL', 'TEX', 'TEXMaster', 'TEXLineup'),
('Atlanta Braves', 'NL', 'ATL', 'ATLMaster', 'ATLLineup'),
('Washington Nationals', 'NL', 'WSH', 'WSHMaster', 'WSHLineup'),
('New York Mets', 'NL', 'NYM', 'NYMMaster', 'NYMLineup'),
('Philadelphia Phillies', 'NL', 'PHI', 'PHIMaster', 'PHILineup'),
('Florida Marlins', 'NL', 'FLA', 'FLAMaster', 'FLALineup'),
('Milwaukee Brewers', 'NL', 'MIL', 'MILMaster', 'MILLineup'),
('Chicago Cubs', 'NL', 'CHC', 'CHCMaster', 'CHCLineup'),
('Cincinnati Reds', 'NL', 'CIN', 'CINMaster', 'CINLineup'),
('Houston Astros', 'NL', 'HOU', 'HOUMaster', 'HOULineup'),
('Pittsburgh Pirates', 'NL', 'PIT', 'PITMaster', 'PITLineup'),
('St. Louis Cardinals', 'NL', 'STL', 'STLMaster', 'STLLineup'),
('Los Angeles Dodgers', 'NL', 'LAD', 'LADMaster', 'LADLineup'),
('San Diego Padres', 'NL', 'SD', 'SDMaster', 'SDLineup'),
('San Francisco Giants', 'NL', 'SF', 'SFMaster', 'SFLineup'),
('Colorado Rockies', 'NL', 'COL', 'COLMaster', 'COLLineup'),
('Arizona Diamondbacks', 'NL', 'ARI', 'ARIMaster', 'ARILineup');
