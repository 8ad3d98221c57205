-- MT2626 部門月間推移グラフ: database schema (PostgreSQL, in place of the Oracle server)
CREATE TABLE IF NOT EXISTS systm (kaisya integer PRIMARY KEY, hajime integer NOT NULL, sime integer NOT NULL);
CREATE TABLE IF NOT EXISTS msg (msg_no integer PRIMARY KEY, msg_text varchar(200) NOT NULL);
CREATE TABLE IF NOT EXISTS tenpo (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS dbnri (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS bunri (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS bumon (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS tanto (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS siire (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS maker (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS class (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS syohn (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS kmf (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
CREATE TABLE IF NOT EXISTS regmf (code bigint PRIMARY KEY, name varchar(60) NOT NULL);
-- 日別売上（1 行 = 1 日・店舗・分類・部門…）
CREATE TABLE IF NOT EXISTS urtzm (
    gdate integer NOT NULL,
    tenpo bigint NOT NULL DEFAULT 0, dbnri bigint NOT NULL DEFAULT 0, bunri bigint NOT NULL DEFAULT 0,
    bumon bigint NOT NULL DEFAULT 0, siire bigint NOT NULL DEFAULT 0, maker bigint NOT NULL DEFAULT 0,
    class bigint NOT NULL DEFAULT 0, syohn bigint NOT NULL DEFAULT 0, tanto bigint NOT NULL DEFAULT 0,
    kmf bigint NOT NULL DEFAULT 0, report bigint NOT NULL DEFAULT 0, itaku bigint NOT NULL DEFAULT 0,
    regi bigint NOT NULL DEFAULT 0,
    uriall_kosu numeric NOT NULL DEFAULT 0, uriall_kyaku numeric NOT NULL DEFAULT 0,
    uriall_urkei numeric NOT NULL DEFAULT 0, uriall_nebiki numeric NOT NULL DEFAULT 0,
    uriall_sori numeric NOT NULL DEFAULT 0, sirall_dkei numeric NOT NULL DEFAULT 0,
    yos_b_urkei numeric NOT NULL DEFAULT 0, yos_b_sori numeric NOT NULL DEFAULT 0, yos_b_dkei numeric NOT NULL DEFAULT 0);
CREATE INDEX IF NOT EXISTS urtzm_idx_1 ON urtzm (gdate, tenpo, bumon);

INSERT INTO systm VALUES (1, 3, 31) ON CONFLICT DO NOTHING;
INSERT INTO msg VALUES
    (15, '該当するデータがありません。'),
    (17, '入力に誤りがあります。確認してください。'),
    (20, 'ＰＤＦ書出しを中止しました。'),
    (21, 'ファイルが使用中です。'),
    (23, '書出し先のフォルダがありません。'),
    (24, '印刷中です。しばらくお待ちください。'),
    (25, '印刷が終了しました。'),
    (29, 'ＰＤＦを書き出しています。'),
    (37, 'データを集計しています。しばらくお待ちください。'),
    (40, '担当者が登録されていません。'),
    (90, '画面定義ファイルが読めません。')
ON CONFLICT DO NOTHING;
