-- Catalogues (group 7): the tables the GarviLin.Catalogue.frmDM... screens list and edit, with the
-- columns the rest of the program reads. svHe, svKhoa, svNganh and svChuyenNganh are in 01_core.sql.
-- Rows are entered through the program.

-- 275 Quốc tịch
CREATE TABLE IF NOT EXISTS svQuocTich (
    ID_quoc_tich INT AUTO_INCREMENT PRIMARY KEY,
    Ma_quoc_tich VARCHAR(20) NULL,
    Quoc_tich VARCHAR(200) NULL
);

-- 276 Tỉnh thành
CREATE TABLE IF NOT EXISTS svTinh (
    ID_tinh INT AUTO_INCREMENT PRIMARY KEY,
    Ma_tinh VARCHAR(20) NULL,
    Ten_tinh VARCHAR(200) NULL
);

-- 277 Quận huyện (the code is unique within a province)
CREATE TABLE IF NOT EXISTS svHuyen (
    ID_huyen INT AUTO_INCREMENT PRIMARY KEY,
    Ma_huyen VARCHAR(20) NULL,
    Ten_huyen VARCHAR(200) NULL,
    ID_tinh INT NULL
);

-- 278 Khu vực tuyển sinh
CREATE TABLE IF NOT EXISTS svKhuVuc (
    ID_kv INT AUTO_INCREMENT PRIMARY KEY,
    Ma_kv VARCHAR(20) NULL,
    Ten_kv VARCHAR(200) NULL
);

-- 279 Dân tộc
CREATE TABLE IF NOT EXISTS svDanToc (
    ID_dan_toc INT AUTO_INCREMENT PRIMARY KEY,
    Ma_dan_toc VARCHAR(20) NULL,
    Dan_toc VARCHAR(200) NULL
);

-- 2790 Nhóm đối tượng (admissions show Ma_nhom)
CREATE TABLE IF NOT EXISTS svNhomDoiTuong (
    ID_nhom_doi_tuong INT AUTO_INCREMENT PRIMARY KEY,
    Ma_nhom VARCHAR(20) NULL,
    Ten_nhom VARCHAR(200) NULL
);

-- 2791 Đối tượng chính sách
CREATE TABLE IF NOT EXISTS svDoiTuong (
    ID_dt INT AUTO_INCREMENT PRIMARY KEY,
    Ma_dt VARCHAR(20) NULL,
    Ten_dt VARCHAR(200) NULL,
    Phan_tram_mien_giam DOUBLE NULL
);

-- svDoiTuongHocBong: defined in 55_chinhsach.sql, which loads first.

-- 2793 Cấp khen thưởng, kỷ luật
CREATE TABLE IF NOT EXISTS svCapKhenThuongKyLuat (
    ID_cap INT AUTO_INCREMENT PRIMARY KEY,
    Ma_cap VARCHAR(20) NULL,
    Ten_cap VARCHAR(200) NULL
);

-- 2794 Loại khen thưởng
CREATE TABLE IF NOT EXISTS svLoaiKhenThuong (
    ID_loai_kt INT AUTO_INCREMENT PRIMARY KEY,
    Ma_loai_kt VARCHAR(20) NULL,
    Loai_khen_thuong VARCHAR(200) NULL
);

-- 2795 Hành vi vi phạm
CREATE TABLE IF NOT EXISTS svHanhVi (
    ID_hanh_vi INT AUTO_INCREMENT PRIMARY KEY,
    Ma_hanh_vi VARCHAR(20) NULL,
    Hanh_vi VARCHAR(500) NULL
);

-- 2796 Hình thức xử lý kỷ luật
CREATE TABLE IF NOT EXISTS svXuLy (
    ID_xu_ly INT AUTO_INCREMENT PRIMARY KEY,
    Ma_xu_ly VARCHAR(20) NULL,
    Xu_ly VARCHAR(200) NULL
);

-- 2797 Chức danh sinh viên (cán bộ lớp)
CREATE TABLE IF NOT EXISTS svChucDanh (
    ID_chuc_danh INT AUTO_INCREMENT PRIMARY KEY,
    Ma_chuc_danh VARCHAR(20) NULL,
    Chuc_danh VARCHAR(200) NULL
);

-- 2798 Loại rèn luyện (tiêu chí): Ky_hieu and Ten_loai head the report columns, Do_rong is their width,
-- Diem_tru and Hoc_tap decide how frmDiemRenLuyen enters marks, Diem_toi_da is the highest mark.
CREATE TABLE IF NOT EXISTS svLoaiRenLuyen (
    ID_loai_rl INT AUTO_INCREMENT PRIMARY KEY,
    Ky_hieu VARCHAR(20) NULL,
    Ten_loai VARCHAR(300) NULL,
    Diem_toi_da DOUBLE NULL,
    Diem_tru BOOLEAN NOT NULL DEFAULT FALSE,
    Hoc_tap BOOLEAN NOT NULL DEFAULT FALSE,
    Do_rong INT NULL
);

-- 27990 Xếp loại rèn luyện (by total conduct mark)
CREATE TABLE IF NOT EXISTS svXepLoaiRenLuyen (
    ID_xep_loai INT AUTO_INCREMENT PRIMARY KEY,
    Ma_xep_loai VARCHAR(20) NULL,
    Xep_loai VARCHAR(100) NULL,
    Tu_diem DOUBLE NULL,
    Den_diem DOUBLE NULL
);

-- 27991 Loại giấy tờ nộp khi nhập học, per training system, in STT order; Nhom groups alternatives.
CREATE TABLE IF NOT EXISTS svLoaiGiayTo (
    ID_giay_to INT AUTO_INCREMENT PRIMARY KEY,
    Ma_giay_to VARCHAR(20) NULL,
    Ten_giay_to VARCHAR(300) NULL,
    ID_he INT NULL,
    STT INT NULL,
    Bat_buoc BOOLEAN NOT NULL DEFAULT FALSE,
    Nhom INT NULL
);

-- 104018 Loại giấy tờ theo khóa học: which svLoaiGiayTo rows a course (Khoa_hoc) asks for.
CREATE TABLE IF NOT EXISTS svLoaiGiayToKhoaHoc (
    ID_giay_to_khoa_hoc INT AUTO_INCREMENT PRIMARY KEY,
    Khoa_hoc INT NULL,
    ID_giay_to INT NULL
);

-- 27992 Xếp loại học bổng, per training system
CREATE TABLE IF NOT EXISTS svXepLoaiHocBong (
    ID_xep_loai_hb INT AUTO_INCREMENT PRIMARY KEY,
    Ma_xep_loai VARCHAR(20) NULL,
    Xep_loai VARCHAR(100) NULL,
    ID_he INT NULL,
    Tu_diem DOUBLE NULL,
    Den_diem DOUBLE NULL,
    Tu_diem_ren_luyen DOUBLE NULL,
    So_tien DOUBLE NULL
);

-- 27993 Tòa nhà ký túc xá
CREATE TABLE IF NOT EXISTS svToaNhaKyTucXa (
    ID_nha_ktx INT AUTO_INCREMENT PRIMARY KEY,
    Ma_nha VARCHAR(20) NULL,
    Ten_nha VARCHAR(200) NULL,
    ID_co_so INT NOT NULL DEFAULT 0,
    So_tang INT NULL
);

-- 27994 Phòng ký túc xá (the room number is unique within a building's floor)
CREATE TABLE IF NOT EXISTS svPhongKyTucXa (
    ID_phong_ktx INT AUTO_INCREMENT PRIMARY KEY,
    ID_co_so INT NOT NULL DEFAULT 0,
    ID_nha_ktx INT NULL,
    ID_tang INT NOT NULL DEFAULT 0,
    So_phong_ktx VARCHAR(20) NULL,
    Suc_chua INT NULL,
    Thiet_bi VARCHAR(500) NULL
);

-- 27995 Phường xã (residence outside the dormitory)
CREATE TABLE IF NOT EXISTS svPhuong (
    ID_phuong INT AUTO_INCREMENT PRIMARY KEY,
    Ma_phuong VARCHAR(20) NULL,
    Ten_phuong VARCHAR(200) NULL
);

-- 27996 Quy đổi điểm rèn luyện: a total conduct mark in [Tu_diem, Den_diem] counts as these marks.
CREATE TABLE IF NOT EXISTS svDiemRenLuyenQuyDoi (
    ID_quy_doi INT AUTO_INCREMENT PRIMARY KEY,
    Xep_loai VARCHAR(100) NULL,
    Tu_diem DOUBLE NULL,
    Den_diem DOUBLE NULL,
    Diem_quy_doi_10 DOUBLE NULL,
    Diem_quy_doi_4 DOUBLE NULL
);
