-- Part P4 (issue 7): class lists, the student record and documents. Every statement re-runnable.

-- Giấy tờ sinh viên đã nộp (frmGiayToNhan) và đã trả lại (frmGiayToTra).
CREATE TABLE IF NOT EXISTS svHoSoNop (
  ID_sv INT NOT NULL,
  ID_giay_to INT NOT NULL,
  Ghi_chu_nop VARCHAR(500) NULL,
  Ngay_nop DATETIME NULL,
  Da_tra BOOLEAN NOT NULL DEFAULT 0,
  Ngay_tra DATETIME NULL,
  Nguoi_tra VARCHAR(100) NULL,
  Ghi_chu_tra VARCHAR(500) NULL,
  PRIMARY KEY (ID_sv, ID_giay_to),
  KEY IX_svHoSoNop_ID_giay_to (ID_giay_to)
);

-- Cán bộ lớp: chức danh (svChucDanh) của sinh viên từ năm Nam_bat_dau.
CREATE TABLE IF NOT EXISTS svCanBoLop (
  ID_sv INT NOT NULL,
  ID_chuc_danh INT NOT NULL,
  Nam_bat_dau INT NOT NULL,
  Nam_ket_thuc INT NULL,
  Chuc_danh_kiem VARCHAR(200) NULL,
  Ghi_chu_can_bo_lop VARCHAR(500) NULL,
  PRIMARY KEY (ID_sv, Nam_bat_dau, ID_chuc_danh)
);

-- Quyết định thôi học / xóa tên khỏi lớp / chuyển lớp (Loai_qd 1..6 of frmDanhSachLopXoaSinhVien) and
-- the students of each decision.
CREATE TABLE IF NOT EXISTS svQuyetDinhThoiHoc (
  ID_qd INT AUTO_INCREMENT PRIMARY KEY,
  So_qd VARCHAR(50) NOT NULL DEFAULT '',
  Ngay_qd DATETIME NULL,
  Loai_qd INT NOT NULL DEFAULT 0,
  Hoc_ky INT NOT NULL DEFAULT 0,
  Nam_hoc VARCHAR(20) NULL,
  Ly_do VARCHAR(1000) NULL,
  UserName VARCHAR(50) NULL,
  Ngay_tao DATETIME NULL
);

CREATE TABLE IF NOT EXISTS svQuyetDinhThoiHocChiTiet (
  ID_qd INT NOT NULL,
  ID_sv INT NOT NULL,
  ID_lop_cu INT NOT NULL DEFAULT 0,
  ID_lop_moi INT NOT NULL DEFAULT 0,
  Loai_qd INT NOT NULL DEFAULT 0,
  PRIMARY KEY (ID_qd, ID_sv, ID_lop_cu)
);

-- Số quyết định trúng tuyển: the class list's name box also finds a student by it.
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS SoQD_tuyen_sinh VARCHAR(50) NULL;
