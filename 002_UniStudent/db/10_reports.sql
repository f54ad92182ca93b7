-- P1 Reports: report titles, report item settings per function, stored report layouts.
-- MariaDB (lower_case_table_names=1, utf8mb4). Read by GarviLin.BLL.Business.BaoCaoTieuDe_BLL
-- and ReportView_BLL.

-- Titles printed on reports for a unit (ID_dv): ministry, school, signers and place.
-- UserID 0 is the unit's common row; a row with a user's ID is used first for that user.
CREATE TABLE IF NOT EXISTS BaoCaoTieuDe (
    ID_bao_cao_tieu_de INT AUTO_INCREMENT PRIMARY KEY,
    ID_dv VARCHAR(50) NOT NULL DEFAULT '',
    UserID INT NOT NULL DEFAULT 0,
    Tieu_de_ten_bo VARCHAR(500) NOT NULL DEFAULT '',
    Tieu_de_ten_truong VARCHAR(500) NOT NULL DEFAULT '',
    Tieu_de_chuc_danh1 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_chuc_danh2 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_chuc_danh3 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_chuc_danh4 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_nguoi_ky1 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_nguoi_ky2 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_nguoi_ky3 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_nguoi_ky4 VARCHAR(255) NOT NULL DEFAULT '',
    Tieu_de_noi_ky VARCHAR(255) NOT NULL DEFAULT '',
    KEY IX_BaoCaoTieuDe_ID_dv (ID_dv, UserID)
) DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_unicode_ci;

-- Report items of each function's report buttons (Nhom 1 or 2, STT = position in the drop-down):
-- the original caption (Nhan_cu), a new caption (Nhan_moi, empty keeps the original) and Hide.
-- Rows are added by the program the first time a function's screen opens.
CREATE TABLE IF NOT EXISTS BaoCaoThietLap (
    ID_bao_cao_thiet_lap INT AUTO_INCREMENT PRIMARY KEY,
    ID_ph INT NOT NULL DEFAULT 2,
    ID_chuc_nang INT NOT NULL,
    Nhom INT NOT NULL DEFAULT 1,
    STT INT NOT NULL DEFAULT 0,
    Nhan_cu VARCHAR(500) NOT NULL DEFAULT '',
    Nhan_moi VARCHAR(500) NOT NULL DEFAULT '',
    Hide BOOLEAN NOT NULL DEFAULT FALSE,
    ModifyUserName VARCHAR(100) NULL,
    ModifyDate DATETIME NULL,
    KEY IX_BaoCaoThietLap_ChucNang (ID_chuc_nang, Nhom, STT),
    KEY IX_BaoCaoThietLap_PhanHe (ID_ph)
) DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_unicode_ci;

-- Report layouts (C1Report XML) by report name, imported from frmReportImport.
CREATE TABLE IF NOT EXISTS ReportView (
    ID_report_view INT AUTO_INCREMENT PRIMARY KEY,
    ReportName VARCHAR(255) NOT NULL,
    ReportNote LONGTEXT NULL,
    ModifyDate DATETIME NULL,
    UNIQUE KEY UX_ReportView_ReportName (ReportName)
) DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_unicode_ci;
