-- P7: học bổng, danh hiệu thi đua, hỗ trợ học phí và sinh hoạt phí.
-- Điểm học tập (mkMonHoc, mkDiem) do chương trình quản lý điểm ghi; GarviLin.MarkCore chỉ đọc.

-- Học phần
CREATE TABLE IF NOT EXISTS mkMonHoc (
    ID_mon INT AUTO_INCREMENT PRIMARY KEY,
    Ky_hieu VARCHAR(20) NOT NULL DEFAULT '',
    Ten_mon VARCHAR(300) NOT NULL DEFAULT '',
    So_hoc_trinh DOUBLE NOT NULL DEFAULT 0
);

-- Điểm học phần của sinh viên theo học kỳ; Lan_hoc > 1: học lại; Diem_thi_lai: điểm thi lần 2
CREATE TABLE IF NOT EXISTS mkDiem (
    ID_diem INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    ID_mon INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    Lan_hoc INT NOT NULL DEFAULT 1,
    Diem_kiem_tra DOUBLE NULL,
    Diem_thi DOUBLE NULL,
    Diem_thi_lai DOUBLE NULL,
    TBCHP DOUBLE NULL,
    Khong_tinh_TBC BOOLEAN NOT NULL DEFAULT FALSE,
    KEY IX_mkDiem_sv (ID_sv, Nam_hoc, Hoc_ky)
);

-- Điểm rèn luyện từng mục (nhập ở màn hình điểm rèn luyện)
CREATE TABLE IF NOT EXISTS svDiemRenLuyen (
    ID_diem_rl INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    ID_loai_rl INT NOT NULL DEFAULT 0,
    Diem DOUBLE NOT NULL DEFAULT 0,
    Ghi_chu VARCHAR(500) NULL,
    Lock_diem INT NOT NULL DEFAULT 0,
    KEY IX_svDiemRenLuyen_sv (ID_sv, Nam_hoc, Hoc_ky)
);

-- Tham số quy chế đào tạo (theo mã quy chế của hệ: svHe.Quy_che)
CREATE TABLE IF NOT EXISTS svThamSoQuyChe (
    ID_tham_so_qc INT AUTO_INCREMENT PRIMARY KEY,
    Quy_che INT NOT NULL DEFAULT 0,
    Ma_tham_so VARCHAR(100) NOT NULL,
    Ten_tham_so VARCHAR(500) NULL,
    Gia_tri DOUBLE NOT NULL DEFAULT 0,
    Active BOOLEAN NOT NULL DEFAULT TRUE,
    DateModify DATETIME NULL,
    UserName VARCHAR(100) NULL,
    UNIQUE KEY UX_svThamSoQuyChe (Quy_che, Ma_tham_so)
);
INSERT IGNORE INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Ten_tham_so, Gia_tri) VALUES
 (0, 'ThangDiem_XetHocBong', 'Thang điểm xét học bổng (0: thang 10, 1: thang 4)', 0),
 (0, 'Xet_theo_nam', 'Xét danh hiệu theo năm học (0: không, 1: có)', 0),
 (0, 'Diem_hoc_phan_dat_xethocbong', 'Điểm học phần tối thiểu để xét học bổng', 5),
 (0, 'Diem_thi_dat_xethocbong', 'Điểm thi tối thiểu để xét học bổng (0: không xét)', 0),
 (0, 'Diem_kiem_tra_dat_xethocbong', 'Điểm kiểm tra tối thiểu để xét học bổng (0: không xét)', 0),
 (0, 'Kiem_tra_diem_thi_duoi5', 'Kiểm tra điểm thi dưới 5 với loại giỏi (0: không, 1: có)', 0),
 (0, 'Uu_tien_diem_hoc_tap', 'Ưu tiên điểm học tập khi xếp hạng (1: học tập, 0: rèn luyện)', 1),
 (0, 'DiemRenluyen_QuyDoi', 'Quy đổi điểm rèn luyện theo công thức (0) hay theo bảng (1)', 0),
 (0, 'TBCMR_XetHocBong', 'Xét học bổng theo TBC mở rộng có điểm rèn luyện (0: không, 1: có)', 0),
 (0, 'TBCMH_Dat_XetHocBong', 'Điểm TBC học tập tối thiểu để xét học bổng, danh hiệu', 7),
 (0, 'TBCHT_lam_tron', 'Số chữ số thập phân của TBCHT', 2),
 (0, 'Diem_RL_QD_LamTron', 'Số chữ số thập phân của điểm rèn luyện quy đổi', 2),
 (0, 'Muc_xu_ly_ky_luat', 'Mức xử lý kỷ luật (0: hạ 1 loại; 1: khiển trách hạ 1 loại, cảnh cáo loại yếu)', 0),
 (0, 'TBCRL_lam_tron', 'Số chữ số thập phân của điểm rèn luyện', 0),
 (0, 'Thu_giay_to_nhap_hoc_theo_khoa', 'Thu giấy tờ nhập học theo khóa', 0);

-- Xếp loại học tập thang điểm 10 và thang điểm 4
CREATE TABLE IF NOT EXISTS svXepLoaiHocTap10 (
    ID_xep_loai INT PRIMARY KEY,
    Ma_xep_loai VARCHAR(20) NOT NULL,
    Xep_loai VARCHAR(100) NOT NULL,
    Tu_diem DOUBLE NOT NULL,
    Den_diem DOUBLE NOT NULL
);
INSERT IGNORE INTO svXepLoaiHocTap10 VALUES
 (1, 'XS', 'Xuất sắc', 9, 10), (2, 'GI', 'Giỏi', 8, 8.99), (3, 'KH', 'Khá', 7, 7.99),
 (4, 'TK', 'Trung bình khá', 6, 6.99), (5, 'TB', 'Trung bình', 5, 5.99), (6, 'YE', 'Yếu', 4, 4.99), (7, 'KE', 'Kém', 0, 3.99);
CREATE TABLE IF NOT EXISTS svXepLoaiHocTap (
    ID_xep_loai INT PRIMARY KEY,
    Ma_xep_loai VARCHAR(20) NOT NULL,
    Xep_loai VARCHAR(100) NOT NULL,
    Tu_diem DOUBLE NOT NULL,
    Den_diem DOUBLE NOT NULL
);
INSERT IGNORE INTO svXepLoaiHocTap VALUES
 (1, 'XS', 'Xuất sắc', 3.6, 4), (2, 'GI', 'Giỏi', 3.2, 3.59), (3, 'KH', 'Khá', 2.5, 3.19),
 (4, 'TB', 'Trung bình', 2, 2.49), (5, 'YE', 'Yếu', 1, 1.99), (6, 'KE', 'Kém', 0, 0.99);

-- Danh sách học bổng đã xét
CREATE TABLE IF NOT EXISTS svDanhSachHocBong (
    ID_hoc_bong INT AUTO_INCREMENT PRIMARY KEY,
    ID_sv INT NOT NULL,
    ID_phan_bo INT NOT NULL DEFAULT 0,
    ID_xep_loai_hb INT NOT NULL DEFAULT 0,
    HB_HT DOUBLE NOT NULL DEFAULT 0,
    HB_CS DOUBLE NOT NULL DEFAULT 0,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    Phuong_an_xet VARCHAR(50) NOT NULL DEFAULT '',
    Ghi_chu VARCHAR(2000) NULL,
    KEY IX_svDanhSachHocBong (Nam_hoc, Hoc_ky, ID_sv)
);

-- Danh hiệu thi đua: cá nhân (Tap_the = 0) và tập thể lớp (Tap_the = 1); điều kiện theo điểm
CREATE TABLE IF NOT EXISTS svDanhHieu (
    ID_danh_hieu INT PRIMARY KEY,
    Ma_danh_hieu VARCHAR(20) NOT NULL,
    Danh_hieu VARCHAR(200) NOT NULL,
    Tap_the BOOLEAN NOT NULL DEFAULT FALSE,
    Tu_diem10 DOUBLE NOT NULL DEFAULT 0,
    Tu_diem4 DOUBLE NOT NULL DEFAULT 0,
    Tu_diem_rl DOUBLE NOT NULL DEFAULT 0,
    Thu_tu INT NOT NULL DEFAULT 0
);
INSERT IGNORE INTO svDanhHieu VALUES
 (1, 'LTT', 'Tập thể lớp tiên tiến', TRUE, 6.5, 2.5, 70, 1),
 (2, 'SVXS', 'Sinh viên xuất sắc', FALSE, 9, 3.6, 90, 3),
 (3, 'LXS', 'Tập thể lớp xuất sắc', TRUE, 7.5, 3.0, 80, 2),
 (4, 'SVG', 'Sinh viên giỏi', FALSE, 8, 3.2, 80, 2),
 (5, 'SVTT', 'Sinh viên tiên tiến', FALSE, 7, 2.5, 70, 1);

CREATE TABLE IF NOT EXISTS svDanhHieuThiDuaCaNhan (
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    ID_danh_hieu INT NOT NULL,
    TBCHT10 DOUBLE NULL,
    TBCHT4 DOUBLE NULL,
    TBCMR DOUBLE NULL,
    DRL DOUBLE NULL,
    Tong_diem_rl DOUBLE NULL,
    Toan_khoa BOOLEAN NOT NULL DEFAULT FALSE,
    PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc)
);

CREATE TABLE IF NOT EXISTS svDanhHieuThiDuaTapThe (
    ID_lop INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    ID_danh_hieu INT NOT NULL,
    ID_cap INT NULL,
    Ly_do VARCHAR(1000) NULL,
    PRIMARY KEY (ID_lop, Hoc_ky, Nam_hoc)
);

-- Hỗ trợ học phí: loại chỉ tiêu, tỉnh theo loại chỉ tiêu, đăng ký và duyệt
CREATE TABLE IF NOT EXISTS svLoaiChiTieu (
    ID_loai_chi_tieu INT PRIMARY KEY,
    Ma_loai_chi_tieu VARCHAR(20) NOT NULL,
    Ten_loai_chi_tieu VARCHAR(300) NOT NULL
);
INSERT IGNORE INTO svLoaiChiTieu VALUES
 (1, 'DT1', 'Chỉ tiêu đặt hàng của tỉnh'), (2, 'DT2', 'Chỉ tiêu đấu thầu của tỉnh'),
 (3, 'DT3', 'Chỉ tiêu theo hợp đồng với tỉnh'), (4, 'NS', 'Chỉ tiêu ngân sách trung ương'),
 (5, 'KHAC', 'Chỉ tiêu khác');
CREATE TABLE IF NOT EXISTS svLoaiChiTieuTinh (
    ID_loai_chi_tieu INT NOT NULL,
    ID_tinh VARCHAR(20) NOT NULL,
    PRIMARY KEY (ID_loai_chi_tieu, ID_tinh)
);
CREATE TABLE IF NOT EXISTS svDanhSachHoTroHocPhi (
    ID_sv INT NOT NULL,
    Thu_tu_uu_tien INT NOT NULL,
    ID_loai_chi_tieu INT NOT NULL DEFAULT 0,
    ID_tinh_dau_thau VARCHAR(20) NULL,
    Ngay_dang_ky DATETIME NULL,
    Hoc_ky INT NULL,
    Nam_hoc VARCHAR(20) NULL,
    So_quyet_dinh VARCHAR(100) NULL,
    Ngay_quyet_dinh DATETIME NULL,
    Noi_dung VARCHAR(1000) NULL,
    Trang_thai INT NOT NULL DEFAULT 0,
    Nguoi_duyet VARCHAR(100) NULL,
    Ngay_duyet DATETIME NULL,
    PRIMARY KEY (ID_sv, Thu_tu_uu_tien)
);
-- Thời gian cho đăng ký hỗ trợ học phí theo học kỳ, năm học, khoảng khóa học
CREATE TABLE IF NOT EXISTS svNganh2QuyDinhDangKy (
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    Tu_ngay DATETIME NULL,
    Den_ngay DATETIME NULL,
    Tu_khoa_hoc INT NOT NULL DEFAULT 0,
    Den_khoa_hoc INT NOT NULL DEFAULT 0,
    Cho_dang_ky BOOLEAN NOT NULL DEFAULT FALSE,
    PRIMARY KEY (Hoc_ky, Nam_hoc)
);

-- Hỗ trợ sinh hoạt phí: đăng ký theo học kỳ và duyệt theo tháng
CREATE TABLE IF NOT EXISTS svDanhSachHoTroSinhHoatPhi (
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    Thang INT NOT NULL,
    So_tien_sinh_hoat_phi DOUBLE NOT NULL DEFAULT 0,
    Nguoi_duyet VARCHAR(100) NULL,
    Ngay_duyet DATETIME NULL,
    PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc, Thang)
);
