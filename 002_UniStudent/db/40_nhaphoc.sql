-- P3 Nhập học (functions 211 to 218): the staging table of the student import (211, frmChuyenDuLieu /
-- frmChuyenDuLieuList, ChuyenDuLieu_BLL), the documents a student hands in on enrolment (212,
-- frmGoiNhapHocHoSo, HoSoNop_BLL) and the extra record columns the import fills (HoSo_BLL).
-- The column comments are the Vietnamese field names the import screen lists (ChuyenDuLieu_BLL.getDataSource).

CREATE TABLE IF NOT EXISTS svHoSoSinhVienTemp (
  ID_sv INT AUTO_INCREMENT PRIMARY KEY,
  UserID INT NOT NULL DEFAULT 0,
  Ma_sv VARCHAR(30) NOT NULL DEFAULT '' COMMENT 'Mã sinh viên',
  Ma_ho_so VARCHAR(30) NOT NULL DEFAULT '' COMMENT 'Mã hồ sơ',
  SBD VARCHAR(30) NOT NULL DEFAULT '' COMMENT 'Số báo danh',
  Ho_ten VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Họ và tên',
  Ngay_sinh DATETIME NULL COMMENT 'Ngày sinh',
  ID_gioi_tinh INT NOT NULL DEFAULT 0 COMMENT 'Giới tính (0 nam, 1 nữ)',
  ID_dan_toc INT NOT NULL DEFAULT 0 COMMENT 'Mã dân tộc',
  ID_tinh_ns INT NOT NULL DEFAULT 0 COMMENT 'Mã tỉnh nơi sinh',
  Noi_sinh VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Nơi sinh',
  CMND VARCHAR(30) NOT NULL DEFAULT '' COMMENT 'Số CMND/CCCD',
  Dia_chi_tt VARCHAR(300) NOT NULL DEFAULT '' COMMENT 'Địa chỉ thường trú',
  Dienthoai_canhan VARCHAR(30) NOT NULL DEFAULT '' COMMENT 'Điện thoại cá nhân',
  Email VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Email',
  Co_quan_cong_tac VARCHAR(300) NOT NULL DEFAULT '' COMMENT 'Cơ quan công tác',
  Ho_ten_cha VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Họ tên cha',
  Ho_ten_me VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Họ tên mẹ',
  Ten_truong_THPT VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Trường THPT',
  Nam_tot_nghiep VARCHAR(10) NOT NULL DEFAULT '' COMMENT 'Năm tốt nghiệp',
  Xep_loai_tot_nghiep VARCHAR(50) NOT NULL DEFAULT '' COMMENT 'Xếp loại tốt nghiệp',
  Khoi_thi VARCHAR(20) NOT NULL DEFAULT '' COMMENT 'Khối thi',
  Tong_diem DOUBLE NOT NULL DEFAULT 0 COMMENT 'Tổng điểm',
  He_nhap_hoc VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Hệ nhập học (mã hoặc tên)',
  ID_he_nhap_hoc INT NOT NULL DEFAULT 0 COMMENT 'Mã số hệ nhập học',
  Khoa_nhap_hoc VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Khoa nhập học (mã hoặc tên)',
  ID_khoa_nhap_hoc INT NOT NULL DEFAULT 0 COMMENT 'Mã số khoa nhập học',
  Khoa_hoc_nhap_hoc INT NOT NULL DEFAULT 0 COMMENT 'Khóa học nhập học',
  Nganh_tuyen_sinh VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Ngành tuyển sinh (mã hoặc tên)',
  Nganh_nhap_hoc VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Ngành nhập học (mã hoặc tên)',
  ID_nganh_nhap_hoc INT NOT NULL DEFAULT 0 COMMENT 'Mã số ngành nhập học',
  Chuyen_nganh_nhap_hoc VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Chuyên ngành nhập học (mã hoặc tên)',
  ID_chuyen_nganh_nhap_hoc INT NOT NULL DEFAULT 0 COMMENT 'Mã số chuyên ngành nhập học',
  Chuyen_nganh_dang_ky VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Chuyên ngành đăng ký',
  Tu_van_tuyen_sinh VARCHAR(200) NOT NULL DEFAULT '' COMMENT 'Tư vấn tuyển sinh',
  Ngay_nhap_ngu DATETIME NULL COMMENT 'Ngày nhập ngũ',
  Ngay_xuat_ngu DATETIME NULL COMMENT 'Ngày xuất ngũ',
  Quan_ham VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Quân hàm',
  Hang_GPLX VARCHAR(20) NOT NULL DEFAULT '' COMMENT 'Hạng giấy phép lái xe',
  So_GPLX VARCHAR(30) NOT NULL DEFAULT '' COMMENT 'Số giấy phép lái xe',
  Lop VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Lớp',
  Ghi_chu VARCHAR(500) NOT NULL DEFAULT '' COMMENT 'Ghi chú',
  KEY IX_svHoSoSinhVienTemp_UserID (UserID)
);

-- Record columns the import carries beyond the core ones (HoSo_BLL.Update_HoSo_TuyenSinhBoSung, _QuanSu, _LaiXe).
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS Co_quan_cong_tac VARCHAR(300) NULL;
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS Tu_van_tuyen_sinh VARCHAR(200) NULL;
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS Ngay_nhap_ngu DATETIME NULL;
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS Ngay_xuat_ngu DATETIME NULL;
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS Quan_ham VARCHAR(100) NULL;
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS Hang_GPLX VARCHAR(20) NULL;
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS So_GPLX VARCHAR(30) NULL;

-- Giấy tờ sinh viên đã nộp khi nhập học (và trả lại sau).
CREATE TABLE IF NOT EXISTS svHoSoNop (
  ID_sv INT NOT NULL,
  ID_giay_to INT NOT NULL,
  Ngay_nop DATETIME NULL,
  Ghi_chu_nop VARCHAR(500) NULL,
  Da_tra BOOLEAN NOT NULL DEFAULT 0,
  Ngay_tra DATETIME NULL,
  Nguoi_tra VARCHAR(200) NULL,
  Ghi_chu_tra VARCHAR(500) NULL,
  PRIMARY KEY (ID_sv, ID_giay_to)
);

