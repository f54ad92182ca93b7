-- Made after every part has added its columns to svHoSoSinhVien, so that S.* holds them all.
-- Hồ sơ sinh viên kèm lớp đang học và tên các danh mục, cho danh sách và tìm kiếm.
-- Ho / Ten: họ đệm và tên (từ cuối) của Ho_ten. Dang_hoc: 1 khi sinh viên đang học ở lớp.
CREATE OR REPLACE VIEW v_svHoSoSinhVien AS
SELECT S.*,
  TRIM(LEFT(S.Ho_ten, CHAR_LENGTH(S.Ho_ten) - CHAR_LENGTH(SUBSTRING_INDEX(TRIM(S.Ho_ten), ' ', -1)))) AS Ho,
  SUBSTRING_INDEX(TRIM(S.Ho_ten), ' ', -1) AS Ten,
  G.Gioi_tinh,
  D.ID_lop, IFNULL(D.Active, 0) AS Dang_hoc,
  L.Ten_lop, L.ID_he, L.ID_khoa, L.Khoa_hoc, L.ID_nganh, L.ID_chuyen_nganh, L.Nien_khoa, L.ID_dt AS ID_dt_lop,
  H.Ten_he, K.Ten_khoa, N.Ma_nganh, N.Ten_nganh, CN.Chuyen_nganh
FROM svHoSoSinhVien S
LEFT JOIN svGioiTinh G ON G.ID_gioi_tinh = S.ID_gioi_tinh
LEFT JOIN svDanhSach D ON D.ID_sv = S.ID_sv
LEFT JOIN svLop L ON L.ID_lop = D.ID_lop
LEFT JOIN svHe H ON H.ID_he = L.ID_he
LEFT JOIN svKhoa K ON K.ID_khoa = L.ID_khoa
LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh = L.ID_chuyen_nganh
LEFT JOIN svNganh N ON N.ID_nganh = IFNULL(NULLIF(L.ID_nganh, 0), CN.ID_nganh);

-- Giấy tờ yêu cầu của một khóa học của hệ (svLoaiGiayToKhoaHoc): frmGiayToNhan dùng danh sách theo khóa học khi có dòng.
CREATE OR REPLACE VIEW svHosoyeucau AS
SELECT G.ID_he, K.Khoa_hoc, K.ID_giay_to
FROM svLoaiGiayToKhoaHoc K INNER JOIN svLoaiGiayTo G ON G.ID_giay_to = K.ID_giay_to;
