-- P6 Điểm rèn luyện (group 3: functions 231 to 235).
-- The criteria (svLoaiRenLuyen), grades (svXepLoaiRenLuyen) and conversion (svDiemRenLuyenQuyDoi) are
-- catalogues (70_catalogue.sql); the marks entered per student, criterion and term are here.

-- Điểm rèn luyện từng tiêu chí (frmDiemRenLuyen, frmDiemRenLuyen_Excel through DiemRenLuyen_BLL).
-- A criterion with Diem_tru stores its mark negative (the screen negates it), so a term's total is SUM(Diem).
-- Locked: 1 when the class's marks are locked (read-only on the screen).
CREATE TABLE IF NOT EXISTS svDiemRenLuyen (
    ID_diem_rl INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL DEFAULT 0,
    Nam_hoc VARCHAR(20) NOT NULL DEFAULT '',
    ID_loai_rl INT NOT NULL DEFAULT 0,
    Diem DOUBLE NULL,
    Ghi_chu VARCHAR(500) NULL,
    Locked INT NOT NULL DEFAULT 0,
    KEY IX_svDiemRenLuyen_SV (ID_sv, Hoc_ky, Nam_hoc)
);
ALTER TABLE svDiemRenLuyen ADD COLUMN IF NOT EXISTS Locked INT NOT NULL DEFAULT 0;

-- Điểm thưởng rèn luyện của sinh viên trong một học kỳ (frmDiemThuongRenLuyen through DiemThuongRenLuyen_BLL);
-- added to the term's conduct total.
CREATE TABLE IF NOT EXISTS svDiemThuongRenLuyen (
    ID_diem_thuong INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL DEFAULT 0,
    Nam_hoc VARCHAR(20) NOT NULL DEFAULT '',
    Diem DOUBLE NULL,
    Ly_do VARCHAR(500) NULL,
    Locked INT NOT NULL DEFAULT 0,
    UNIQUE KEY UX_svDiemThuongRenLuyen (ID_sv, Hoc_ky, Nam_hoc)
);
