-- Reports: report titles, report item settings per function, stored report layouts.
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

-- Training-regulation parameters (function 261, frmThamSoQuyChe; QuyCheDaoTao): one set per
-- regulation code (svHe.Quy_che), each parameter in a group (Nhom_quy_che: Học tập, Rèn luyện,
-- Học bổng, Tốt nghiệp); an inactive parameter is kept with the value 0.
CREATE TABLE IF NOT EXISTS svThamSoQuyChe (
    ID_tham_so_qc INT AUTO_INCREMENT PRIMARY KEY,
    Quy_che INT NOT NULL DEFAULT 0,
    Ma_tham_so VARCHAR(100) NOT NULL,
    Ten_tham_so VARCHAR(500) NOT NULL DEFAULT '',
    Gia_tri DOUBLE NOT NULL DEFAULT 0,
    Active BOOLEAN NOT NULL DEFAULT TRUE,
    Nhom_quy_che VARCHAR(100) NOT NULL DEFAULT '',
    UserName VARCHAR(100) NULL,
    DateModify DATETIME NULL,
    UNIQUE KEY UX_svThamSoQuyChe (Quy_che, Ma_tham_so)
) DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_unicode_ci;

-- The parameters of each regulation the program knows (0: the training systems' default, 25, 43),
-- with the values QuyCheDaoTao takes when none is set.
INSERT IGNORE INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Ten_tham_so, Gia_tri, Active, Nhom_quy_che)
SELECT q.Quy_che, p.Ma_tham_so, p.Ten_tham_so, p.Gia_tri, 1, p.Nhom_quy_che
FROM (SELECT 0 AS Quy_che UNION ALL SELECT 25 UNION ALL SELECT 43) q
CROSS JOIN (
    SELECT 'TBCHT_lam_tron' AS Ma_tham_so, 'Số chữ số thập phân làm tròn điểm trung bình chung học tập' AS Ten_tham_so, 0 AS Gia_tri, 'Học tập' AS Nhom_quy_che
    UNION ALL SELECT 'Kiem_tra_diem_thi_duoi5', 'Kiểm tra điểm thi dưới 5 (1: có, 0: không)', 0, 'Học tập'
    UNION ALL SELECT 'Uu_tien_diem_hoc_tap', 'Ưu tiên điểm học tập khi xếp thứ tự (1: có, 0: không)', 1, 'Học tập'
    UNION ALL SELECT 'Thu_giay_to_nhap_hoc_theo_khoa', 'Thu giấy tờ nhập học theo khóa học (1: có, 0: không)', 0, 'Học tập'
    UNION ALL SELECT 'TBCRL_lam_tron', 'Số chữ số thập phân làm tròn điểm rèn luyện', 0, 'Rèn luyện'
    UNION ALL SELECT 'DiemRenluyen_QuyDoi', 'Điểm rèn luyện quy đổi (1: có, 0: không)', 0, 'Rèn luyện'
    UNION ALL SELECT 'Diem_RL_QD_LamTron', 'Số chữ số thập phân làm tròn điểm rèn luyện quy đổi', 0, 'Rèn luyện'
    UNION ALL SELECT 'Muc_xu_ly_ky_luat', 'Mức xử lý kỷ luật không được xét', 0, 'Rèn luyện'
    UNION ALL SELECT 'ThangDiem_XetHocBong', 'Thang điểm xét học bổng', 0, 'Học bổng'
    UNION ALL SELECT 'Xet_theo_nam', 'Xét học bổng theo năm học (1: có, 0: theo kỳ)', 0, 'Học bổng'
    UNION ALL SELECT 'Diem_hoc_phan_dat_xethocbong', 'Điểm học phần tối thiểu để xét học bổng', 0, 'Học bổng'
    UNION ALL SELECT 'Diem_thi_dat_xethocbong', 'Điểm thi tối thiểu để xét học bổng', 0, 'Học bổng'
    UNION ALL SELECT 'Diem_kiem_tra_dat_xethocbong', 'Điểm kiểm tra tối thiểu để xét học bổng', 0, 'Học bổng'
    UNION ALL SELECT 'TBCMR_XetHocBong', 'Xét học bổng theo điểm trung bình chung mở rộng (1: có, 0: không)', 0, 'Học bổng'
    UNION ALL SELECT 'TBCMH_Dat_XetHocBong', 'Điểm trung bình chung tối thiểu để xét học bổng', 0, 'Học bổng'
) p;
