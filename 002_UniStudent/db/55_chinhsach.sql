-- P5 Chính sách, trợ cấp, nội ngoại trú, chủ nhiệm, đảng viên, quyết định thôi học, nhận xét cuối khoá,
-- điểm danh (functions 226, 227, 2290 to 2297, 2301). Khen thưởng and kỷ luật are in 20_khenthuong_kyluat.sql;
-- the catalogues svDoiTuong, svDoiTuongHocBong, svToaNhaKyTucXa, svPhongKyTucXa, svPhuong are in 70_catalogue.sql.

-- 226 Đối tượng chính sách của sinh viên theo học kỳ (một đối tượng mỗi học kỳ)
CREATE TABLE IF NOT EXISTS svDoiTuongChinhSach (
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    ID_dt INT NOT NULL DEFAULT 0,
    So_QD VARCHAR(50) NULL,
    PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc)
);

-- 2290 Quyết định thôi học, ngừng học, chuyển trường, xét học tiếp, chuyển lớp, xoá tên (Loai_qd 1..6)
CREATE TABLE IF NOT EXISTS svQuyetDinhThoiHoc (
    ID_qd INT AUTO_INCREMENT PRIMARY KEY,
    So_qd VARCHAR(50) NOT NULL DEFAULT '',
    Ngay_qd DATETIME NULL,
    Loai_qd INT NOT NULL DEFAULT 0,
    Hoc_ky INT NOT NULL DEFAULT 0,
    Nam_hoc VARCHAR(20) NULL,
    Ly_do VARCHAR(1000) NULL,
    CreateUserName VARCHAR(50) NULL,
    CreateDate DATETIME NULL,
    ModifyUserName VARCHAR(50) NULL,
    ModifyDate DATETIME NULL
);

-- Sinh viên của từng quyết định; ID_lop_cu lớp trước quyết định, ID_lop_moi lớp sau (xét học tiếp, chuyển lớp)
CREATE TABLE IF NOT EXISTS svQuyetDinhThoiHocChiTiet (
    ID_qd INT NOT NULL,
    ID_sv INT NOT NULL,
    ID_lop_cu INT NOT NULL DEFAULT 0,
    ID_lop_moi INT NOT NULL DEFAULT 0,
    PRIMARY KEY (ID_qd, ID_sv),
    KEY IX_svQuyetDinhThoiHocChiTiet_ID_sv (ID_sv)
);

-- 2291 Nhận xét cuối khoá của sinh viên
CREATE TABLE IF NOT EXISTS svNhanXetTotNghiep (
    ID_sv INT NOT NULL PRIMARY KEY,
    Nhan_xet_tot_nghiep VARCHAR(2000) NULL
);

-- 2292 Nơi ở của sinh viên: nội trú (ID_phong_ktx > 0) hay ngoại trú (địa chỉ, phường), theo thời gian.
-- Den_ngay rỗng: nơi ở hiện tại.
CREATE TABLE IF NOT EXISTS svNoiNgoaiTru (
    ID_noi_ngoai_tru INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    Tu_ngay DATETIME NOT NULL,
    Den_ngay DATETIME NULL,
    Ten_chu_ho VARCHAR(200) NULL,
    Dia_chi VARCHAR(300) NULL,
    Dien_thoai VARCHAR(30) NULL,
    ID_phuong INT NOT NULL DEFAULT 0,
    ID_nha_ktx INT NOT NULL DEFAULT 0,
    ID_tang INT NOT NULL DEFAULT 0,
    ID_phong_ktx INT NOT NULL DEFAULT 0,
    Trang_thai INT NOT NULL DEFAULT 0,
    Ghi_chu VARCHAR(500) NULL,
    KEY IX_svNoiNgoaiTru_ID_sv (ID_sv, Tu_ngay)
);

-- 2293 Giáo viên chủ nhiệm lớp (một dòng mỗi lớp; ID_gvcn là mã của dòng, họp lớp ghi nó)
CREATE TABLE IF NOT EXISTS svGiaoVienChuNhiemLop (
    ID_gvcn INT AUTO_INCREMENT PRIMARY KEY,
    ID_lop INT NOT NULL,
    UNIQUE KEY UX_svGiaoVienChuNhiemLop_ID_lop (ID_lop),
    Giao_vien_chu_nhiem VARCHAR(200) NULL,
    So_dien_thoai VARCHAR(30) NULL,
    Ghi_chu_chu_nhiem VARCHAR(500) NULL
);

-- 2294 Sinh viên là đảng viên, đối tượng Đảng
CREATE TABLE IF NOT EXISTS svDangVienSinhVien (
    ID_sv INT NOT NULL PRIMARY KEY,
    Doi_tuong_dang VARCHAR(100) NULL,
    Ngay_ket_nap_dang DATETIME NULL
);

-- 2295 Danh sách hưởng học bổng, trợ cấp theo học kỳ
CREATE TABLE IF NOT EXISTS svDanhSachTroCap (
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    ID_dt_hb INT NOT NULL,
    Sotien_trocap DOUBLE NULL,
    Phantram_trocap DOUBLE NULL,
    Ghi_chu VARCHAR(500) NULL,
    PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc, ID_dt_hb)
);

-- 2297 Điểm danh chi tiết: một buổi học của một sinh viên
CREATE TABLE IF NOT EXISTS svDiemDanhChiTiet (
    ID_diem_danh INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    Ngay_thang DATETIME NOT NULL,
    Ten_mon VARCHAR(200) NULL,
    Ten_ca VARCHAR(50) NULL,
    So_tiet INT NOT NULL DEFAULT 0,
    Di_hoc BOOLEAN NOT NULL DEFAULT TRUE,
    Khong_ly_do BOOLEAN NOT NULL DEFAULT FALSE,
    Co_ly_do BOOLEAN NOT NULL DEFAULT FALSE,
    Di_muon BOOLEAN NOT NULL DEFAULT FALSE,
    Ghi_chu VARCHAR(500) NULL,
    KEY IX_svDiemDanhChiTiet_ID_sv (ID_sv, Ngay_thang)
);

-- 2301 Danh sách hưởng trợ cấp nội trú theo học kỳ
CREATE TABLE IF NOT EXISTS svDanhSachHuongTroCapNoiTru (
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    ID_doi_tuong_tro_cap INT NOT NULL DEFAULT 0,
    Muc_huong_tro_cap_thang INT NOT NULL DEFAULT 0,
    Tong_so_thang_huong INT NOT NULL DEFAULT 0,
    So_tin_chi_huong_trong_ky DOUBLE NOT NULL DEFAULT 0,
    So_tin_chi_khoa_hoc DOUBLE NOT NULL DEFAULT 0,
    Ho_tro_do_dung_ca_nhan INT NOT NULL DEFAULT 0,
    Ho_tro_tien_di_lai INT NOT NULL DEFAULT 0,
    Tong_muc_huong_theo_khoa_hoc INT NOT NULL DEFAULT 0,
    So_tien_huong_theo_ky INT NOT NULL DEFAULT 0,
    Tong_tien_huong_trong_ky INT NOT NULL DEFAULT 0,
    PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc)
);

-- 227, 2295, 2301 read an allowance type's amount and percentage as Sotien_trocap and Phantram_trocap
-- (SELECT * FROM svDoiTuongHocBong). The catalogue (70_catalogue.sql, loaded after this file) keeps the
-- amount in So_tien; Sotien_trocap follows it. The table is declared here as 70_catalogue.sql declares
-- it, so that the columns can be added in this file.
CREATE TABLE IF NOT EXISTS svDoiTuongHocBong (
    ID_dt_hb INT AUTO_INCREMENT PRIMARY KEY,
    Ma_dt_hb VARCHAR(20) NULL,
    Ten_dt_hb VARCHAR(200) NULL,
    So_tien DOUBLE NULL
);
ALTER TABLE svDoiTuongHocBong ADD COLUMN IF NOT EXISTS Sotien_trocap DOUBLE AS (So_tien) VIRTUAL;
ALTER TABLE svDoiTuongHocBong ADD COLUMN IF NOT EXISTS Phantram_trocap DOUBLE NOT NULL DEFAULT 100;
