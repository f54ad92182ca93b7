-- P2 Tuyển sinh (function 281 frmTuyenSinhHoSoList / frmTuyenSinhHoSoAdd / frmTuyenSinhHoSoImport,
-- function 282 frmTuyenSinhHoSoXetDuyet, frmTuyenSinhHoSoXetDuyetZENNONIX, frmThongTinXetTuyen).
-- Read and written by HoSoTuyenSinh_BLL, HoSoNopTuyenSinh_BLL and BienLaiThu_BLL.
-- The catalogues the admission screens fill their combos from, where no other file has them.

-- Nguồn tuyển sinh
CREATE TABLE IF NOT EXISTS svNguonTuyenSinh (
    ID_nguon_tuyen_sinh INT AUTO_INCREMENT PRIMARY KEY,
    Nguon_tuyen_sinh VARCHAR(200) NULL
);

-- Đối tượng tuyển sinh
CREATE TABLE IF NOT EXISTS svDoiTuongTuyenSinh (
    ID_doi_tuong_tuyen_sinh INT AUTO_INCREMENT PRIMARY KEY,
    Doi_tuong_tuyen_sinh VARCHAR(200) NULL
);

-- Xã phường (of a district, svHuyen)
CREATE TABLE IF NOT EXISTS svXa (
    ID_xa INT AUTO_INCREMENT PRIMARY KEY,
    Ma_xa VARCHAR(20) NULL,
    Ten_xa VARCHAR(200) NULL,
    ID_huyen INT NULL
);

-- Xếp loại hạnh kiểm (lớp 12)
CREATE TABLE IF NOT EXISTS svXepLoaiHanhKiem (
    ID_hanh_kiem INT AUTO_INCREMENT PRIMARY KEY,
    Xep_loai_hanh_kiem VARCHAR(100) NULL
);

-- Giáo viên (admission advisers, by faculty)
CREATE TABLE IF NOT EXISTS tkbGiaoVien (
    ID_cb INT AUTO_INCREMENT PRIMARY KEY,
    Ho_ten VARCHAR(200) NULL,
    So_dien_thoai VARCHAR(30) NULL,
    ID_khoa INT NULL,
    ID_chuc_danh INT NULL,
    ID_hoc_vi INT NULL
);

-- Hồ sơ tuyển sinh. Trung_tuyen: admitted on the first choice (the ZENNONIX review keeps its
-- status code there: 0 not eligible, 1 eligible, 2 to the council); Trung_tuyen_nv2: admitted on
-- the second choice; ID_Nganh_Trung_Tuyen: the branch admitted to; ID_sv: the student record made
-- when the admitted file is moved to enrolment.
CREATE TABLE IF NOT EXISTS svHoSoTuyenSinh (
    ID_ho_so INT AUTO_INCREMENT PRIMARY KEY,
    Ma_ho_so VARCHAR(30) NULL,
    Ho_ten VARCHAR(200) NOT NULL DEFAULT '',
    Ngay_sinh DATETIME NULL,
    ID_gioi_tinh INT NULL,
    ID_tinh_ns INT NULL,
    ID_doi_tuong_TS INT NULL,
    Dia_chi_tt VARCHAR(300) NULL,
    Xa_phuong_tt INT NULL,
    ID_huyen_tt INT NULL,
    ID_tinh_tt INT NULL,
    Dienthoai_canhan VARCHAR(30) NULL,
    Email VARCHAR(100) NULL,
    CMND VARCHAR(30) NULL,
    ID_noi_cap_CMND VARCHAR(200) NULL,
    Ngay_cap_CMND DATETIME NULL,
    Dia_chi_bao_tin VARCHAR(300) NULL,
    Dien_thoai_NR VARCHAR(30) NULL,
    Dien_thoai_CQ VARCHAR(30) NULL,
    Ho_ten_cha VARCHAR(200) NULL,
    Ho_ten_me VARCHAR(200) NULL,
    Nghe_nghiep_cha VARCHAR(200) NULL,
    Nghe_nghiep_me VARCHAR(200) NULL,
    Diem1 DOUBLE NULL,
    Diem2 DOUBLE NULL,
    Diem3 DOUBLE NULL,
    Diem4 DOUBLE NULL,
    Tong_diem DOUBLE NULL,
    Ten_truongTHPT VARCHAR(200) NULL,
    Dia_chi_truong_PTTH VARCHAR(300) NULL,
    ID_doi_tuong_tuyen_sinh INT NULL,
    ID_hanh_kiem_lop12 INT NULL,
    ID_he_nhap_hoc INT NOT NULL DEFAULT 0,
    ID_khoa_nhap_hoc INT NOT NULL DEFAULT 0,
    ID_nganh_nhap_hoc INT NOT NULL DEFAULT 0,
    ID_nganh_nhap_hoc2 INT NOT NULL DEFAULT 0,
    Nam_tuyen_sinh INT NOT NULL DEFAULT 0,
    ID_nguon_tuyen_sinh INT NULL,
    Ngay_tiep_nhan DATETIME NULL,
    Nguoi_tiep_nhan VARCHAR(100) NULL,
    Trung_tuyen BOOLEAN NOT NULL DEFAULT 0,
    Trung_tuyen_nv2 BOOLEAN NOT NULL DEFAULT 0,
    ID_Nganh_Trung_Tuyen INT NOT NULL DEFAULT 0,
    Ho_so_xoa BOOLEAN NOT NULL DEFAULT 0,
    Ton_giao VARCHAR(100) NULL,
    ID_khu_vuc_tuyen_sinh INT NULL,
    Diem_UT_DT DOUBLE NULL,
    Diem_UT_KV DOUBLE NULL,
    Nam_tot_nghiep VARCHAR(10) NULL,
    Ma_truong_THPT VARCHAR(20) NULL,
    Tu_van_tuyen_sinh VARCHAR(200) NULL,
    Ghi_chu_tuyen_sinh VARCHAR(500) NULL,
    So_dien_thoai_bo VARCHAR(30) NULL,
    So_dien_thoai_me VARCHAR(30) NULL,
    DiemTBHK DOUBLE NULL,
    Co_quan_cu_di_hoc BOOLEAN NOT NULL DEFAULT 0,
    Da_co_bang_so_cap BOOLEAN NOT NULL DEFAULT 0,
    Dot_thi_tuyen_sinh INT NULL,
    Trinh_do_van_hoa VARCHAR(100) NULL,
    Hoc_van_hoa_THPT BOOLEAN NOT NULL DEFAULT 0,
    ID_bo_mon_tu_van INT NULL,
    ID_giao_vien_tu_van INT NULL,
    Size_Quan VARCHAR(20) NULL,
    Size_Ao VARCHAR(20) NULL,
    Noi_dang_ky_bao_hiem VARCHAR(200) NULL,
    Rut_ho_so BOOLEAN NOT NULL DEFAULT 0,
    Nop_le_phi BOOLEAN NOT NULL DEFAULT 0,
    ID_dan_toc INT NULL,
    Que_quan VARCHAR(300) NULL,
    Nam_vao_dang INT NULL,
    Trinh_do_chuyen_mon VARCHAR(200) NULL,
    He_so_luong DOUBLE NULL,
    Phu_cap_chuc_vu DOUBLE NULL,
    Chuc_vu_don_vi_cong_tac VARCHAR(300) NULL,
    Chuc_danh_quy_hoach VARCHAR(300) NULL,
    Dien_uu_tien VARCHAR(200) NULL,
    Van_bang_xet_tuyen VARCHAR(200) NULL,
    Don_vi VARCHAR(300) NULL,
    ID_sv INT NOT NULL DEFAULT 0,
    CreateDate DATETIME NULL,
    CreateUserName VARCHAR(50) NULL,
    ModifyDate DATETIME NULL,
    ModifyUserName VARCHAR(50) NULL,
    KEY IX_svHoSoTuyenSinh_Nam (Nam_tuyen_sinh)
);

-- Giấy tờ thí sinh đã nộp (svLoaiGiayTo of the file's training system)
CREATE TABLE IF NOT EXISTS svHoSoNopTuyenSinh (
    ID_ho_so INT NOT NULL,
    ID_giay_to INT NOT NULL,
    Ghi_chu_nop VARCHAR(300) NULL,
    PRIMARY KEY (ID_ho_so, ID_giay_to)
);

-- Thông tin xét tuyển: the cut-off score and way of admission per year, system and branch
CREATE TABLE IF NOT EXISTS svXetTuyenSinh (
    Nam_tuyen_sinh INT NOT NULL,
    ID_he INT NOT NULL,
    ID_chuyen_nganh INT NOT NULL,
    Hinh_thuc_xet_tuyen VARCHAR(200) NULL,
    Tong_diem DOUBLE NULL,
    PRIMARY KEY (Nam_tuyen_sinh, ID_he, ID_chuyen_nganh)
);

-- Khoản thu nhập học printed on the admission notice, per system, branch and school year (2026-2027)
CREATE TABLE IF NOT EXISTS svKhoanThuNhapHoc (
    ID_khoan_thu INT AUTO_INCREMENT PRIMARY KEY,
    ID_he INT NOT NULL DEFAULT 0,
    ID_nganh INT NOT NULL DEFAULT 0,
    Nam_hoc VARCHAR(20) NOT NULL DEFAULT '',
    STT INT NOT NULL DEFAULT 0,
    Ten_khoan_thu VARCHAR(200) NULL,
    So_tien DOUBLE NOT NULL DEFAULT 0
);
