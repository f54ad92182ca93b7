-- P8 Tìm kiếm và thống kê (group 5: functions 251 to 259).
-- The statistics read the core tables (01_core.sql), rewards and discipline (20_khenthuong_kyluat.sql)
-- and the catalogues (70_catalogue.sql). Only what no other file holds is here.

-- Tôn giáo: the student record keeps ID_ton_giao; the profile statistic (255, by religion) names it here.
CREATE TABLE IF NOT EXISTS svTonGiao (
    ID_ton_giao INT AUTO_INCREMENT PRIMARY KEY,
    Ma_ton_giao VARCHAR(20) NULL,
    Ton_giao VARCHAR(200) NULL
);

-- Quyết định thôi học / chuyển lớp (written by frmDanhSachLopXoaSinhVien through DanhSachXetLenLop_BLL, part P4;
-- the same definition there). 258 counts the students who left each class per month by Ngay_qd.
CREATE TABLE IF NOT EXISTS svQuyetDinhThoiHoc (
    ID_qd INT AUTO_INCREMENT PRIMARY KEY,
    So_qd VARCHAR(50) NULL,
    Ngay_qd DATETIME NULL,
    Loai_qd INT NOT NULL DEFAULT 0,
    Hoc_ky INT NULL,
    Nam_hoc VARCHAR(20) NULL,
    Ly_do VARCHAR(500) NULL,
    UserName VARCHAR(50) NULL,
    Ngay_tao DATETIME NULL
);

CREATE TABLE IF NOT EXISTS svQuyetDinhThoiHocChiTiet (
    ID_qd INT NOT NULL,
    ID_sv INT NOT NULL,
    ID_lop_cu INT NOT NULL DEFAULT 0,
    ID_lop_moi INT NOT NULL DEFAULT 0,
    Loai_qd INT NOT NULL DEFAULT 0,
    KEY IX_svQuyetDinhThoiHocChiTiet_Lop (ID_lop_cu)
);

-- Điểm rèn luyện từng loại (entered by frmDiemRenLuyen through DiemRenLuyen_BLL, part P6; the same columns as the
-- entity DiemRenLuyen). 256 sums a student's marks per semester (a Diem_tru type subtracts) and grades the sum.
CREATE TABLE IF NOT EXISTS svDiemRenLuyen (
    ID_diem_rl INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL DEFAULT 0,
    Nam_hoc VARCHAR(20) NOT NULL DEFAULT '',
    ID_loai_rl INT NOT NULL DEFAULT 0,
    Diem DOUBLE NULL,
    Ghi_chu VARCHAR(500) NULL,
    `Lock` BOOLEAN NOT NULL DEFAULT FALSE,
    KEY IX_svDiemRenLuyen_SV (ID_sv, Hoc_ky, Nam_hoc)
);
