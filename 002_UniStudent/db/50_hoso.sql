-- Part P4 (issue 7): class lists, the student record and documents. Every statement re-runnable.

-- svHoSoNop: defined in 40_nhaphoc.sql, which loads first.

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

-- Quyết định thôi học / xóa tên khỏi lớp (svQuyetDinhThoiHoc, svQuyetDinhThoiHocChiTiet) are in 55_chinhsach.sql.

-- Số quyết định trúng tuyển: the class list's name box also finds a student by it.
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS SoQD_tuyen_sinh VARCHAR(50) NULL;

-- Search and display fields (TimKiemNangCao_BLL, HienThiTruong_BLL): the groups 201..215 of
-- mdlCommon.gFieldGroup_List, each field a column (FieldID) of the student search source the BLL builds
-- on v_svHoSoSinhVien. FieldType: 1 text, 2 date, 3 number, 4 catalogue (DTable/DFieldID/DFieldName),
-- 5 yes/no. FieldSize is the grid width in units of 40 pixels; Align 16 left, 32 centre, 64 right
-- (DataGridViewContentAlignment.Middle...).
CREATE TABLE IF NOT EXISTS svTimKiemNhomTruong (
  FieldGroup INT PRIMARY KEY,
  GroupName VARCHAR(200) NOT NULL DEFAULT '',
  GroupNameEn VARCHAR(200) NOT NULL DEFAULT '',
  ID_phan_he INT NOT NULL DEFAULT 2,
  STT INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS svTimKiemTruong (
  ID INT PRIMARY KEY,
  FieldGroup INT NOT NULL,
  FieldID VARCHAR(100) NOT NULL,
  TableName VARCHAR(100) NOT NULL DEFAULT 'v_svHoSoSinhVien',
  FieldName VARCHAR(200) NOT NULL DEFAULT '',
  FieldNameEn VARCHAR(200) NOT NULL DEFAULT '',
  FieldType INT NOT NULL DEFAULT 1,
  FieldSize DOUBLE NOT NULL DEFAULT 3,
  Align INT NOT NULL DEFAULT 16,
  DTable VARCHAR(100) NOT NULL DEFAULT '',
  DFieldID VARCHAR(100) NOT NULL DEFAULT '',
  DFieldName VARCHAR(100) NOT NULL DEFAULT '',
  STT INT NOT NULL DEFAULT 0,
  KEY IX_svTimKiemTruong_Group (FieldGroup, STT)
);

-- Fields shown for a display group (FieldGroup), by default and per user; FieldID is svTimKiemTruong.ID.
CREATE TABLE IF NOT EXISTS svTruongHienThiMacDinh (
  FieldGroup INT NOT NULL,
  FieldID INT NOT NULL,
  STT INT NOT NULL DEFAULT 0,
  PRIMARY KEY (FieldGroup, FieldID)
);

CREATE TABLE IF NOT EXISTS svTruongHienThiNguoiDung (
  UserID INT NOT NULL,
  FieldGroup INT NOT NULL,
  FieldID INT NOT NULL,
  STT INT NOT NULL DEFAULT 0,
  PRIMARY KEY (UserID, FieldGroup, FieldID)
);

INSERT IGNORE INTO svTimKiemNhomTruong (FieldGroup, GroupName, GroupNameEn, STT) VALUES
(201, 'Thông tin chung', 'General', 1),
(202, 'Thông tin cá nhân', 'Personal', 2),
(203, 'Gia đình', 'Family', 3),
(204, 'Địa chỉ, liên lạc', 'Address and contact', 4),
(205, 'Tuyển sinh', 'Admission', 5),
(206, 'Đối tượng, chính sách', 'Policy groups', 6),
(207, 'Ngành học', 'Programme', 7),
(208, 'Đoàn, Đảng', 'Youth Union and Party', 8),
(209, 'Giấy tờ tùy thân', 'Identity papers', 9),
(210, 'Lớp, khóa học', 'Class and cohort', 10),
(211, 'Tài khoản, thẻ', 'Accounts and cards', 11),
(212, 'Ghi chú', 'Notes', 12),
(213, 'Trung học phổ thông', 'Upper secondary school', 13),
(214, 'Nhập học', 'Enrolment', 14),
(215, 'Tình trạng', 'Status', 15);

INSERT IGNORE INTO svTimKiemTruong (ID, FieldGroup, FieldID, FieldName, FieldNameEn, FieldType, FieldSize, Align, STT) VALUES
(1, 201, 'Ma_sv', 'Mã sinh viên', 'Student code', 1, 2.5, 16, 1),
(2, 201, 'Ho_ten', 'Họ và tên', 'Full name', 1, 4.5, 16, 2),
(3, 201, 'Ngay_sinh', 'Ngày sinh', 'Date of birth', 2, 2.2, 32, 3),
(4, 201, 'Gioi_tinh', 'Giới tính', 'Gender', 1, 1.5, 32, 4),
(5, 201, 'Ten_lop', 'Lớp', 'Class', 1, 2.5, 16, 5),
(6, 201, 'Dan_toc', 'Dân tộc', 'Ethnicity', 1, 2, 16, 6),
(7, 201, 'Noi_sinh', 'Nơi sinh', 'Place of birth', 1, 3.5, 16, 7),
(8, 201, 'Dienthoai_canhan', 'Điện thoại', 'Phone', 1, 2.5, 16, 8),
(9, 201, 'Email', 'Email', 'Email', 1, 4, 16, 9),
(20, 202, 'Ho_ten_en', 'Họ tên tiếng Anh', 'Name in English', 1, 4, 16, 1),
(21, 202, 'Quoc_tich', 'Quốc tịch', 'Nationality', 1, 2.5, 16, 2),
(22, 202, 'Que_quan', 'Quê quán', 'Home town', 1, 4, 16, 3),
(23, 202, 'Tinh_ns', 'Tỉnh nơi sinh', 'Province of birth', 1, 3, 16, 4),
(30, 203, 'Ho_ten_cha', 'Họ tên cha', 'Father', 1, 4, 16, 1),
(31, 203, 'Nam_sinh_cha', 'Năm sinh cha', 'Father born', 1, 2, 32, 2),
(32, 203, 'Hoat_dong_XH_CT_cha', 'Nghề nghiệp cha', 'Father occupation', 1, 4, 16, 3),
(33, 203, 'Dien_thoai_bo', 'Điện thoại cha', 'Father phone', 1, 2.5, 16, 4),
(34, 203, 'Ho_ten_me', 'Họ tên mẹ', 'Mother', 1, 4, 16, 5),
(35, 203, 'Nam_sinh_me', 'Năm sinh mẹ', 'Mother born', 1, 2, 32, 6),
(36, 203, 'Hoat_dong_XH_CT_me', 'Nghề nghiệp mẹ', 'Mother occupation', 1, 4, 16, 7),
(37, 203, 'Dien_thoai_me', 'Điện thoại mẹ', 'Mother phone', 1, 2.5, 16, 8),
(40, 204, 'Ho_khau_tt', 'Hộ khẩu thường trú', 'Permanent residence', 1, 5, 16, 1),
(41, 204, 'Dia_chi_tt', 'Địa chỉ thường trú', 'Address', 1, 5, 16, 2),
(42, 204, 'Xa_phuong_tt', 'Xã, phường', 'Commune', 1, 3, 16, 3),
(43, 204, 'Huyen_tt', 'Quận, huyện', 'District', 1, 3, 16, 4),
(44, 204, 'Tinh_tt', 'Tỉnh, thành phố', 'Province', 1, 3, 16, 5),
(45, 204, 'Dia_chi_bao_tin', 'Địa chỉ báo tin', 'Contact address', 1, 5, 16, 6),
(46, 204, 'Noi_o', 'Nơi ở hiện nay', 'Lives at', 1, 5, 16, 7),
(47, 204, 'Dien_thoai_NR', 'Điện thoại nhà riêng', 'Home phone', 1, 2.5, 16, 8),
(50, 205, 'SBD', 'Số báo danh', 'Candidate number', 1, 2.5, 16, 1),
(51, 205, 'Ma_ho_so', 'Mã hồ sơ', 'File code', 1, 2.5, 16, 2),
(52, 205, 'Khoi_thi', 'Khối thi', 'Exam block', 1, 1.5, 32, 3),
(53, 205, 'Diem1', 'Điểm môn 1', 'Mark 1', 3, 1.5, 64, 4),
(54, 205, 'Diem2', 'Điểm môn 2', 'Mark 2', 3, 1.5, 64, 5),
(55, 205, 'Diem3', 'Điểm môn 3', 'Mark 3', 3, 1.5, 64, 6),
(56, 205, 'Tong_diem', 'Tổng điểm', 'Total', 3, 1.5, 64, 7),
(57, 205, 'Nganh_tuyen_sinh', 'Ngành tuyển sinh', 'Admitted to', 1, 4, 16, 8),
(58, 205, 'Ten_kv', 'Khu vực', 'Area', 1, 2, 16, 9),
(59, 205, 'SoQD_tuyen_sinh', 'Số QĐ trúng tuyển', 'Admission decision', 1, 3, 16, 10),
(60, 206, 'Ten_dt', 'Đối tượng chính sách', 'Policy group', 1, 4, 16, 1),
(61, 206, 'Ngoai_ngan_sach', 'Ngoài ngân sách', 'Off budget', 5, 2, 32, 2),
(70, 207, 'Ten_he', 'Hệ đào tạo', 'Training system', 1, 3, 16, 1),
(71, 207, 'Ten_khoa', 'Khoa', 'Faculty', 1, 3, 16, 2),
(72, 207, 'Ten_nganh', 'Ngành', 'Branch', 1, 3.5, 16, 3),
(73, 207, 'Chuyen_nganh', 'Chuyên ngành', 'Specialisation', 1, 3.5, 16, 4),
(80, 208, 'Ngay_vao_doan', 'Ngày vào Đoàn', 'Joined the Union', 2, 2.2, 32, 1),
(81, 208, 'Ngay_vao_dang', 'Ngày vào Đảng', 'Joined the Party', 2, 2.2, 32, 2),
(90, 209, 'CMND', 'Số CMND/CCCD', 'ID card', 1, 3, 16, 1),
(91, 209, 'Ngay_cap_CMND', 'Ngày cấp', 'Issued on', 2, 2.2, 32, 2),
(92, 209, 'Noi_cap_CMND', 'Nơi cấp', 'Issued by', 1, 3, 16, 3),
(93, 209, 'Ma_dinh_danh', 'Mã định danh', 'Personal number', 1, 3, 16, 4),
(100, 210, 'Khoa_hoc', 'Khóa học', 'Cohort', 3, 1.5, 32, 1),
(101, 210, 'Nien_khoa', 'Niên khóa', 'Years', 1, 2.2, 32, 2),
(102, 210, 'Ten_to', 'Tổ thực hành', 'Practice group', 1, 2, 16, 3),
(110, 211, 'So_tai_khoan', 'Số tài khoản', 'Bank account', 1, 3.5, 16, 1),
(111, 211, 'So_the_thu_vien', 'Số thẻ thư viện', 'Library card', 1, 3, 16, 2),
(120, 212, 'Ghi_chu', 'Ghi chú', 'Notes', 1, 5, 16, 1),
(121, 212, 'Ghi_chu_hoso', 'Ghi chú hồ sơ', 'File notes', 1, 5, 16, 2),
(130, 213, 'Ma_truong_THPT', 'Mã trường THPT', 'School code', 1, 2.5, 16, 1),
(131, 213, 'Ten_truong_THPT', 'Trường THPT', 'School', 1, 4.5, 16, 2),
(132, 213, 'Nam_tot_nghiep', 'Năm tốt nghiệp THPT', 'Graduated', 1, 2, 32, 3),
(133, 213, 'Xep_loai_tot_nghiep', 'Xếp loại tốt nghiệp', 'Grade', 1, 2.5, 16, 4),
(134, 213, 'Trinh_do_van_hoa', 'Trình độ văn hóa', 'Education', 1, 2.5, 16, 5),
(140, 214, 'Nam_nhap_hoc', 'Năm nhập học', 'Enrolment year', 3, 1.8, 32, 1),
(141, 214, 'Ngay_nhap_hoc', 'Ngày nhập học', 'Enrolment date', 2, 2.2, 32, 2),
(142, 214, 'He_nhap_hoc', 'Hệ nhập học', 'Enrolled in', 1, 3, 16, 3),
(143, 214, 'UserName_tiep_nhan', 'Người tiếp nhận', 'Received by', 1, 2.5, 16, 4),
(150, 215, 'Dang_hoc', 'Đang học', 'Studying', 5, 1.5, 32, 1),
(151, 215, 'Rut_ho_so', 'Rút hồ sơ', 'Withdrawn', 5, 1.5, 32, 2);

-- The class list (group 201) shows these by default; every other group shows code, name and its own fields.
INSERT IGNORE INTO svTruongHienThiMacDinh (FieldGroup, FieldID, STT) VALUES
(201, 1, 1), (201, 2, 2), (201, 3, 3), (201, 4, 4), (201, 5, 5), (201, 7, 6), (201, 8, 7);
INSERT IGNORE INTO svTruongHienThiMacDinh (FieldGroup, FieldID, STT)
SELECT G.FieldGroup, T.ID, T.STT + 2 FROM svTimKiemNhomTruong G INNER JOIN svTimKiemTruong T ON T.FieldGroup = G.FieldGroup WHERE G.FieldGroup > 201;
INSERT IGNORE INTO svTruongHienThiMacDinh (FieldGroup, FieldID, STT)
SELECT G.FieldGroup, T.ID, T.STT FROM svTimKiemNhomTruong G INNER JOIN svTimKiemTruong T ON T.ID IN (1, 2) WHERE G.FieldGroup > 201;

-- Nhật ký điểm danh lớp (frmNhatKyDiemDanhLop and its Excel import).
CREATE TABLE IF NOT EXISTS svNhatKyDiemDanhLop (
  ID_nhat_ky_diem_danh INT AUTO_INCREMENT PRIMARY KEY,
  ID_lop INT NOT NULL DEFAULT 0,
  ID_lop_tc INT NOT NULL DEFAULT 0,
  ID_mon INT NOT NULL DEFAULT 0,
  ID_cb INT NOT NULL DEFAULT 0,
  Hoc_ky INT NOT NULL DEFAULT 0,
  Nam_hoc VARCHAR(20) NULL,
  Ngay_diem_danh DATETIME NULL,
  Thu_diem_danh INT NOT NULL DEFAULT 0,
  Ca_hoc VARCHAR(20) NULL,
  Nhom_thu INT NOT NULL DEFAULT 0,
  Phong_hoc VARCHAR(50) NULL,
  So_tiet_day INT NOT NULL DEFAULT 0,
  Tong_so_tiet INT NOT NULL DEFAULT 0,
  Si_so_lop INT NOT NULL DEFAULT 0,
  Si_so_di_hoc INT NOT NULL DEFAULT 0,
  Si_so_lop_dd INT NOT NULL DEFAULT 0,
  Si_so_di_hoc_dd INT NOT NULL DEFAULT 0,
  So_phut_that_thoat INT NOT NULL DEFAULT 0,
  Hoc_bu BOOLEAN NOT NULL DEFAULT 0,
  Nghi_hoc BOOLEAN NOT NULL DEFAULT 0,
  Lop_ghep BOOLEAN NOT NULL DEFAULT 0,
  Ten_lop_ghep VARCHAR(200) NULL,
  Khong_bat_cam BOOLEAN NOT NULL DEFAULT 0,
  Khong_ghi_hinh BOOLEAN NOT NULL DEFAULT 0,
  Khong_thoat_lop BOOLEAN NOT NULL DEFAULT 0,
  Ghi_chu VARCHAR(500) NULL,
  CreateDate DATETIME NULL,
  CreateUserName VARCHAR(50) NULL,
  ModifyDate DATETIME NULL,
  ModifyUserName VARCHAR(50) NULL,
  KEY IX_svNhatKyDiemDanhLop_Lop (ID_lop, Ngay_diem_danh)
);

-- Họp lớp sinh viên (frmQuanLyHopLop); ID_gv is svGiaoVienChuNhiemLop.ID_gvcn.
CREATE TABLE IF NOT EXISTS svHopLopSinhVien (
  ID_hop_lop INT AUTO_INCREMENT PRIMARY KEY,
  ID_lop INT NOT NULL DEFAULT 0,
  ID_gv INT NOT NULL DEFAULT 0,
  Hoc_ky INT NOT NULL DEFAULT 0,
  Nam_hoc VARCHAR(20) NULL,
  Ngay_hop_lop DATETIME NULL,
  Thu INT NOT NULL DEFAULT 0,
  Ca_hoc VARCHAR(20) NULL,
  Phong_hoc VARCHAR(50) NULL,
  Noi_dung VARCHAR(1000) NULL,
  Ghi_chu VARCHAR(500) NULL,
  So_sv_lop INT NOT NULL DEFAULT 0,
  So_sv_tham_gia INT NOT NULL DEFAULT 0,
  CreateDate DATETIME NULL,
  CreateUserName VARCHAR(50) NULL,
  ModifyDate DATETIME NULL,
  ModifyUserName VARCHAR(50) NULL,
  KEY IX_svHopLopSinhVien_Lop (ID_lop, Nam_hoc, Hoc_ky)
);

-- Bộ môn and lecturers' departments, titles and degrees, read by frmNhatKyDiemDanhLop's lecturer boxes
-- (lecturers themselves are tkbGiaoVien, 30_tuyensinh.sql).
CREATE TABLE IF NOT EXISTS tkbBoMon (
  ID_bm INT AUTO_INCREMENT PRIMARY KEY,
  Ma_bo_mon VARCHAR(20) NULL,
  Bo_mon VARCHAR(200) NULL
);
CREATE TABLE IF NOT EXISTS tkbBoMonGiangVien (
  ID_bm INT NOT NULL,
  ID_cb INT NOT NULL,
  PRIMARY KEY (ID_bm, ID_cb)
);
CREATE TABLE IF NOT EXISTS tkbChucDanh (
  ID_chuc_danh INT AUTO_INCREMENT PRIMARY KEY,
  Chuc_danh VARCHAR(100) NULL
);
CREATE TABLE IF NOT EXISTS tkbHocVi (
  ID_hoc_vi INT AUTO_INCREMENT PRIMARY KEY,
  Hoc_vi VARCHAR(100) NULL
);

-- Lớp tín chỉ (frmDanhSachSinhVienLopTinChi, TreeViewLopTinChi), written by the scheduling program like the marks:
-- a course (plMonTinChi: a subject of mkMonHoc taught in a semester), its credit classes and their students.
CREATE TABLE IF NOT EXISTS plMonTinChi (
  ID_mon_tc INT AUTO_INCREMENT PRIMARY KEY,
  ID_mon INT NOT NULL DEFAULT 0,
  Hoc_ky INT NOT NULL DEFAULT 0,
  Nam_hoc VARCHAR(20) NOT NULL DEFAULT '',
  KEY IX_plMonTinChi_Ky (Nam_hoc, Hoc_ky)
);
CREATE TABLE IF NOT EXISTS plLopTinChi (
  ID_lop_tc INT AUTO_INCREMENT PRIMARY KEY,
  ID_mon_tc INT NOT NULL DEFAULT 0,
  Ten_lop_tc VARCHAR(100) NOT NULL DEFAULT '',
  Phong_hoc VARCHAR(50) NULL,
  KEY IX_plLopTinChi_Mon (ID_mon_tc)
);
CREATE TABLE IF NOT EXISTS plDanhSachLopTinChi (
  ID_lop_tc INT NOT NULL,
  ID_sv INT NOT NULL,
  Hoc_lai BOOLEAN NOT NULL DEFAULT 0,
  PRIMARY KEY (ID_lop_tc, ID_sv)
);
