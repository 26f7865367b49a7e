-- 現金出納帳: the database that 環境設定 points at.
CREATE TABLE 基本情報 (
    団体名 VARCHAR(60) NOT NULL DEFAULT '',
    期首日 DATE NOT NULL,
    期末日 DATE NOT NULL,
    前期繰越金 DECIMAL(12) NOT NULL DEFAULT 0,
    集約管理区分 CHAR(1) NOT NULL DEFAULT '0' CHECK (集約管理区分 IN ('0', '1'))
);
INSERT INTO 基本情報 (期首日, 期末日) VALUES (MAKEDATE(YEAR(CURDATE()), 1), LAST_DAY(MAKEDATE(YEAR(CURDATE()), 335)));

CREATE TABLE 集約項目マスタ (
    集約項目コード INT PRIMARY KEY,
    集約項目名 VARCHAR(40) NOT NULL
);

CREATE TABLE 項目マスタ (
    項目コード INT PRIMARY KEY,
    項目名 VARCHAR(40) NOT NULL,
    収支区分 TINYINT NOT NULL CHECK (収支区分 IN (1, 2)),
    集約項目コード INT REFERENCES 集約項目マスタ (集約項目コード),
    会計コード VARCHAR(20),
    予算額 DECIMAL(12) NOT NULL DEFAULT 0
);

CREATE TABLE 現金出納帳明細 (
    番号 INT AUTO_INCREMENT PRIMARY KEY,
    日付 DATE NOT NULL,
    項目コード INT NOT NULL REFERENCES 項目マスタ (項目コード),
    摘要 VARCHAR(80),
    入金 DECIMAL(12) NOT NULL DEFAULT 0,
    出金 DECIMAL(12) NOT NULL DEFAULT 0
);

-- A 項目 as the reports total it: by its 集約項目 where 集約管理区分 is '1', else on its own,
-- with the net of the current period's 明細.
CREATE VIEW 集計項目 AS
SELECT k.項目コード, k.収支区分, k.予算額,
       IF(b.集約管理区分 = '1' AND s.集約項目コード IS NOT NULL, CONCAT('S', s.集約項目コード), CONCAT('K', k.項目コード)) AS 集計コード,
       IF(b.集約管理区分 = '1' AND s.集約項目コード IS NOT NULL, s.集約項目名, k.項目名) AS 集計名,
       (SELECT IFNULL(SUM(m.入金 - m.出金), 0) FROM 現金出納帳明細 m
         WHERE m.項目コード = k.項目コード AND m.日付 BETWEEN b.期首日 AND b.期末日) AS 当期純額
FROM 項目マスタ k JOIN 基本情報 b LEFT JOIN 集約項目マスタ s ON s.集約項目コード = k.集約項目コード;
