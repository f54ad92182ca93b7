-- Core tables every part reads: training systems, faculties, branches, specialisations, classes,
-- the student records and class lists, the system parameters, and the student view the search and
-- lists read. Names are the ones the code reads (row("..."), DataPropertyName, the given SQL).

-- Hệ đào tạo
CREATE TABLE IF NOT EXISTS svHe (
  ID_he INT AUTO_INCREMENT PRIMARY KEY,
  Ma_he VARCHAR(20) NOT NULL DEFAULT '',
  Ten_he VARCHAR(200) NOT NULL DEFAULT '',
  Ten_he_en VARCHAR(200) NULL,
  Quy_che INT NOT NULL DEFAULT 0,
  STT INT NOT NULL DEFAULT 0
);

-- Khoa
CREATE TABLE IF NOT EXISTS svKhoa (
  ID_khoa INT AUTO_INCREMENT PRIMARY KEY,
  Ma_khoa VARCHAR(20) NOT NULL DEFAULT '',
  Ten_khoa VARCHAR(200) NOT NULL DEFAULT '',
  Ten_khoa_en VARCHAR(200) NULL,
  STT INT NOT NULL DEFAULT 0
);

-- Ngành đào tạo
CREATE TABLE IF NOT EXISTS svNganh (
  ID_nganh INT AUTO_INCREMENT PRIMARY KEY,
  Ma_nganh VARCHAR(20) NOT NULL DEFAULT '',
  Ten_nganh VARCHAR(200) NOT NULL DEFAULT '',
  Ten_nganh_en VARCHAR(200) NULL,
  ID_khoa INT NOT NULL DEFAULT 0
);

-- Chuyên ngành (của một ngành)
CREATE TABLE IF NOT EXISTS svChuyenNganh (
  ID_chuyen_nganh INT AUTO_INCREMENT PRIMARY KEY,
  Ma_chuyen_nganh VARCHAR(20) NOT NULL DEFAULT '',
  Chuyen_nganh VARCHAR(200) NOT NULL DEFAULT '',
  Chuyen_nganh_en VARCHAR(200) NULL,
  Chuyen_nganh_viet_tat VARCHAR(50) NULL,
  ID_nganh INT NOT NULL DEFAULT 0
);

-- Lớp hành chính. ID_dt: chương trình đào tạo của lớp.
CREATE TABLE IF NOT EXISTS svLop (
  ID_lop INT AUTO_INCREMENT PRIMARY KEY,
  Ten_lop VARCHAR(100) NOT NULL DEFAULT '',
  ID_he INT NOT NULL DEFAULT 0,
  ID_khoa INT NOT NULL DEFAULT 0,
  Khoa_hoc INT NOT NULL DEFAULT 0,
  ID_nganh INT NOT NULL DEFAULT 0,
  ID_chuyen_nganh INT NOT NULL DEFAULT 0,
  Nien_khoa VARCHAR(20) NOT NULL DEFAULT '',
  ID_dt INT NOT NULL DEFAULT 0,
  So_sv INT NOT NULL DEFAULT 0,
  Ra_truong BOOLEAN NOT NULL DEFAULT 0,
  Ghi_chu VARCHAR(500) NULL,
  KEY IX_svLop_He (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh)
);

-- Giới tính (0 Nam, 1 Nữ: the lists filter on Gioi_tinh='Nam' / 'Nữ')
CREATE TABLE IF NOT EXISTS svGioiTinh (
  ID_gioi_tinh INT PRIMARY KEY,
  Gioi_tinh VARCHAR(20) NOT NULL DEFAULT ''
);

-- Hồ sơ sinh viên (cả thí sinh trúng tuyển trước khi vào lớp)
CREATE TABLE IF NOT EXISTS svHoSoSinhVien (
  ID_sv INT AUTO_INCREMENT PRIMARY KEY,
  Ma_sv VARCHAR(30) NOT NULL DEFAULT '',
  Ma_ho_so VARCHAR(30) NULL,
  SBD VARCHAR(30) NULL,
  Ho_ten VARCHAR(200) NOT NULL DEFAULT '',
  Ho_ten_en VARCHAR(200) NULL,
  Ngay_sinh DATETIME NULL,
  ID_gioi_tinh INT NOT NULL DEFAULT 0,
  ID_dan_toc INT NOT NULL DEFAULT 0,
  ID_ton_giao INT NOT NULL DEFAULT 0,
  ID_quoc_tich INT NOT NULL DEFAULT 0,
  ID_tinh_ns INT NOT NULL DEFAULT 0,
  Noi_sinh VARCHAR(200) NULL,
  Que_quan VARCHAR(300) NULL,
  CMND VARCHAR(30) NULL,
  Ngay_cap_CMND DATETIME NULL,
  Noi_cap_CMND VARCHAR(200) NULL,
  Ma_dinh_danh VARCHAR(30) NULL,
  Ho_khau_tt VARCHAR(300) NULL,
  Dia_chi_tt VARCHAR(300) NULL,
  ID_tinh_tt INT NOT NULL DEFAULT 0,
  ID_huyen_tt INT NOT NULL DEFAULT 0,
  Xa_phuong_tt VARCHAR(200) NULL,
  Dia_chi_bao_tin VARCHAR(300) NULL,
  Noi_o VARCHAR(300) NULL,
  Dienthoai_canhan VARCHAR(30) NULL,
  Dien_thoai_NR VARCHAR(30) NULL,
  Email VARCHAR(100) NULL,
  Ho_ten_cha VARCHAR(200) NULL,
  Nam_sinh_cha VARCHAR(10) NULL,
  Hoat_dong_XH_CT_cha VARCHAR(300) NULL,
  Dien_thoai_bo VARCHAR(30) NULL,
  Ho_ten_me VARCHAR(200) NULL,
  Nam_sinh_me VARCHAR(10) NULL,
  Hoat_dong_XH_CT_me VARCHAR(300) NULL,
  Dien_thoai_me VARCHAR(30) NULL,
  Ma_truong_THPT VARCHAR(20) NULL,
  Ten_truong_THPT VARCHAR(200) NULL,
  Dia_chi_truong_THPT VARCHAR(300) NULL,
  Nam_tot_nghiep VARCHAR(10) NULL,
  Xep_loai_tot_nghiep VARCHAR(50) NULL,
  Hoc_van_hoa_THPT BOOLEAN NOT NULL DEFAULT 0,
  Trinh_do_van_hoa VARCHAR(100) NULL,
  Khoi_thi VARCHAR(20) NULL,
  Diem1 DOUBLE NULL,
  Diem2 DOUBLE NULL,
  Diem3 DOUBLE NULL,
  Diem4 DOUBLE NULL,
  Diem_UT_KV DOUBLE NULL,
  Diem_UT_DT DOUBLE NULL,
  Tong_diem DOUBLE NULL,
  ID_kv INT NOT NULL DEFAULT 0,
  ID_nhom_doi_tuong INT NOT NULL DEFAULT 0,
  ID_doi_tuong_TS INT NOT NULL DEFAULT 0,
  ID_dt INT NOT NULL DEFAULT 0,
  ID_doi_tuong_TC INT NOT NULL DEFAULT 0,
  ID_he_nhap_hoc INT NOT NULL DEFAULT 0,
  He_nhap_hoc VARCHAR(200) NULL,
  ID_khoa_nhap_hoc INT NOT NULL DEFAULT 0,
  Khoa_hoc_nhap_hoc INT NOT NULL DEFAULT 0,
  ID_nganh_nhap_hoc INT NOT NULL DEFAULT 0,
  ID_chuyen_nganh_nhap_hoc INT NOT NULL DEFAULT 0,
  Nganh_tuyen_sinh VARCHAR(200) NULL,
  Chuyen_nganh_dang_ky VARCHAR(200) NULL,
  Nam_nhap_hoc INT NOT NULL DEFAULT 0,
  Ngay_nhap_hoc DATETIME NULL,
  Dang_ky_hoc INT NOT NULL DEFAULT 0,
  UserID_tiep_nhan INT NOT NULL DEFAULT 0,
  UserName_tiep_nhan VARCHAR(100) NULL,
  Ghi_chu_hoso VARCHAR(500) NULL,
  Rut_ho_so BOOLEAN NOT NULL DEFAULT 0,
  Ngoai_ngan_sach BOOLEAN NOT NULL DEFAULT 0,
  Ten_to VARCHAR(50) NULL,
  So_the_thu_vien VARCHAR(30) NULL,
  So_tai_khoan VARCHAR(30) NULL,
  Ngay_vao_doan DATETIME NULL,
  Ngay_vao_dang DATETIME NULL,
  Lop VARCHAR(100) NULL,
  Anh LONGBLOB NULL,
  Ghi_chu VARCHAR(500) NULL,
  CreateUserName VARCHAR(50) NULL,
  CreateDate DATETIME NULL,
  ModifyUserName VARCHAR(50) NULL,
  ModifyDate DATETIME NULL,
  KEY IX_svHoSoSinhVien_Ma_sv (Ma_sv)
);

-- Danh sách lớp: sinh viên nào ở lớp nào. Active 1 đang học, 0 đã thôi học/ngừng học.
CREATE TABLE IF NOT EXISTS svDanhSach (
  ID_sv INT NOT NULL,
  ID_lop INT NOT NULL,
  Mat_khau VARCHAR(100) NULL,
  Active BOOLEAN NOT NULL DEFAULT 1,
  Ngay_vao_lop DATETIME NULL,
  PRIMARY KEY (ID_sv, ID_lop),
  KEY IX_svDanhSach_Lop (ID_lop)
);

-- Tham số hệ thống, theo phân hệ (UniStudent là 2)
CREATE TABLE IF NOT EXISTS htThamSoHeThong (
  ID_tham_so VARCHAR(100) NOT NULL PRIMARY KEY,
  Ten_tham_so VARCHAR(300) NOT NULL DEFAULT '',
  Gia_tri VARCHAR(1000) NULL,
  Ghi_chu VARCHAR(500) NULL,
  Nhom_tham_so VARCHAR(100) NULL,
  ID_phan_he INT NOT NULL DEFAULT 2,
  Active BOOLEAN NOT NULL DEFAULT 1,
  UserName VARCHAR(50) NULL,
  DateModify DATETIME NULL
);
