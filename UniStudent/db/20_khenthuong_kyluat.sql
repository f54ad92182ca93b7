-- Khen thưởng, kỷ luật (function 228 frmKhenThuongList / frmKhenThuong,
-- function 229 frmKyLuatList / frmKyLuat / frmKyLuatXoaAn).
-- Read and written by GarviLin.BLL.Business.KhenThuong_BLL and KyLuat_BLL.
-- The catalogues svLoaiKhenThuong, svCapKhenThuongKyLuat, svHanhVi, svXuLy are in 70_catalogue.sql;
-- the students (svHoSoSinhVien, svDanhSach, svLop) belong to the student records part.

-- Quyết định khen thưởng
CREATE TABLE IF NOT EXISTS svKhenThuong (
    ID_khen_thuong INT AUTO_INCREMENT PRIMARY KEY,
    So_QD VARCHAR(50) NULL,
    Ngay_QD DATETIME NULL,
    Hoc_ky INT NULL,
    Nam_hoc VARCHAR(20) NULL,
    ID_loai_kt INT NULL,
    ID_cap INT NULL,
    Hinh_thuc VARCHAR(500) NULL
);

-- Sinh viên được khen thưởng theo quyết định
CREATE TABLE IF NOT EXISTS svKhenThuongSinhVien (
    ID_khen_thuong INT NOT NULL,
    ID_sv INT NOT NULL,
    PRIMARY KEY (ID_khen_thuong, ID_sv),
    KEY IX_svKhenThuongSinhVien_ID_sv (ID_sv)
);

-- Quyết định kỷ luật
CREATE TABLE IF NOT EXISTS svKyLuat (
    ID_ky_luat INT AUTO_INCREMENT PRIMARY KEY,
    So_QD VARCHAR(50) NULL,
    Ngay_QD DATETIME NULL,
    Hoc_ky INT NULL,
    Nam_hoc VARCHAR(20) NULL,
    ID_hanh_vi INT NULL,
    ID_xu_ly INT NULL,
    ID_cap INT NULL,
    Noi_dung VARCHAR(1000) NULL
);

-- Sinh viên bị kỷ luật theo quyết định; Xoa_ky_luat, So_QD_xoa, Ngay_xoa, Lydo_xoa: xoá kỷ luật
CREATE TABLE IF NOT EXISTS svKyLuatSinhVien (
    ID_ky_luat INT NOT NULL,
    ID_sv INT NOT NULL,
    Xoa_ky_luat BOOLEAN NOT NULL DEFAULT FALSE,
    So_QD_xoa VARCHAR(50) NULL,
    Ngay_xoa DATETIME NULL,
    Lydo_xoa VARCHAR(500) NULL,
    PRIMARY KEY (ID_ky_luat, ID_sv),
    KEY IX_svKyLuatSinhVien_ID_sv (ID_sv)
);
