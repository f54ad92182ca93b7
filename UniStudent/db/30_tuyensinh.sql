-- Tuyển sinh (function 281 frmTuyenSinhHoSoList / frmTuyenSinhHoSoAdd / frmTuyenSinhHoSoImport,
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

-- Report layouts of the admission screens (frmReportView reads them from ReportView). INSERT IGNORE keeps a layout
-- the user imported or edited under the same name. Generated: header titles, column headings, one row per record.
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('DanhSachThiSinhDangKyChiTiet', '<Reports><Report Name="DanhSachThiSinhDangKyChiTiet" Orientation="Landscape" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="15300" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="15300" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="15300" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="PageHeader" Height="600"><Field Name="h_Ma_ho_so" Text="Mã HS" Left="0" Top="0" Width="900" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ho_ten" Text="Họ và tên" Left="900" Top="0" Width="2300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ngay_sinh" Text="Ngày sinh" Left="3200" Top="0" Width="1300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Gioi_tinh" Text="Giới tính" Left="4500" Top="0" Width="800" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Noi_sinh" Text="Nơi sinh" Left="5300" Top="0" Width="1300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Dia_chi_tt" Text="Địa chỉ" Left="6600" Top="0" Width="1300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Dienthoai_canhan" Text="Điện thoại" Left="7900" Top="0" Width="1400" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ten_he" Text="Hệ" Left="9300" Top="0" Width="1800" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ten_nganh" Text="Ngành NV1" Left="11100" Top="0" Width="1800" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Tong_diem" Text="Tổng điểm" Left="12900" Top="0" Width="700" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Nguon_tuyen_sinh" Text="Nguồn" Left="13600" Top="0" Width="1700" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Detail" Height="330"><Field Name="d_Ma_ho_so" Text="Ma_ho_so" Left="0" Top="0" Width="900" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ho_ten" Text="Ho_ten" Left="900" Top="0" Width="2300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ngay_sinh" Text="Ngay_sinh" Left="3200" Top="0" Width="1300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" Format="dd/MM/yyyy" /><Field Name="d_Gioi_tinh" Text="Gioi_tinh" Left="4500" Top="0" Width="800" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Noi_sinh" Text="Noi_sinh" Left="5300" Top="0" Width="1300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Dia_chi_tt" Text="Dia_chi_tt" Left="6600" Top="0" Width="1300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Dienthoai_canhan" Text="Dienthoai_canhan" Left="7900" Top="0" Width="1400" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ten_he" Text="Ten_he" Left="9300" Top="0" Width="1800" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ten_nganh" Text="Ten_nganh" Left="11100" Top="0" Width="1800" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Tong_diem" Text="Tong_diem" Left="12900" Top="0" Width="700" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="d_Nguon_tuyen_sinh" Text="Nguon_tuyen_sinh" Left="13600" Top="0" Width="1700" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /></Section><Section Type="Footer" Height="1800"><Field Name="Tieu_de_noi_ky" Text="" Left="10300" Top="200" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_chuc_danh1" Text="" Left="10300" Top="500" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_nguoi_ky1" Text="" Left="10300" Top="1400" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('DanhSachThiSinhDangKyTongHop', '<Reports><Report Name="DanhSachThiSinhDangKyTongHop" Orientation="Portrait" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="10000" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="PageHeader" Height="600"><Field Name="h_Ma_ho_so" Text="Mã HS" Left="0" Top="0" Width="900" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ho_ten" Text="Họ và tên" Left="900" Top="0" Width="2600" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ngay_sinh" Text="Ngày sinh" Left="3500" Top="0" Width="1300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Gioi_tinh" Text="Giới tính" Left="4800" Top="0" Width="800" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ten_he" Text="Hệ" Left="5600" Top="0" Width="1600" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ten_nganh" Text="Ngành NV1" Left="7200" Top="0" Width="1900" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Tong_diem" Text="Tổng điểm" Left="9100" Top="0" Width="900" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Detail" Height="330"><Field Name="d_Ma_ho_so" Text="Ma_ho_so" Left="0" Top="0" Width="900" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ho_ten" Text="Ho_ten" Left="900" Top="0" Width="2600" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ngay_sinh" Text="Ngay_sinh" Left="3500" Top="0" Width="1300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" Format="dd/MM/yyyy" /><Field Name="d_Gioi_tinh" Text="Gioi_tinh" Left="4800" Top="0" Width="800" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ten_he" Text="Ten_he" Left="5600" Top="0" Width="1600" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ten_nganh" Text="Ten_nganh" Left="7200" Top="0" Width="1900" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Tong_diem" Text="Tong_diem" Left="9100" Top="0" Width="900" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Footer" Height="1800"><Field Name="Tieu_de_noi_ky" Text="" Left="5000" Top="200" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_chuc_danh1" Text="" Left="5000" Top="500" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_nguoi_ky1" Text="" Left="5000" Top="1400" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('DanhSachHoSoTrungTuyenChiTiet', '<Reports><Report Name="DanhSachHoSoTrungTuyenChiTiet" Orientation="Landscape" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="14200" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="14200" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="14200" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="PageHeader" Height="600"><Field Name="h_Ma_ho_so" Text="Mã HS" Left="0" Top="0" Width="900" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ho_ten" Text="Họ và tên" Left="900" Top="0" Width="2600" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ngay_sinh" Text="Ngày sinh" Left="3500" Top="0" Width="1300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Gioi_tinh" Text="Giới tính" Left="4800" Top="0" Width="800" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Noi_sinh" Text="Nơi sinh" Left="5600" Top="0" Width="1600" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Dienthoai_canhan" Text="Điện thoại" Left="7200" Top="0" Width="1400" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ten_he" Text="Hệ" Left="8600" Top="0" Width="2200" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Nganh_Trung_Tuyen" Text="Ngành trúng tuyển" Left="10800" Top="0" Width="2400" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Tong_diem" Text="Tổng điểm" Left="13200" Top="0" Width="1000" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Detail" Height="330"><Field Name="d_Ma_ho_so" Text="Ma_ho_so" Left="0" Top="0" Width="900" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ho_ten" Text="Ho_ten" Left="900" Top="0" Width="2600" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ngay_sinh" Text="Ngay_sinh" Left="3500" Top="0" Width="1300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" Format="dd/MM/yyyy" /><Field Name="d_Gioi_tinh" Text="Gioi_tinh" Left="4800" Top="0" Width="800" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Noi_sinh" Text="Noi_sinh" Left="5600" Top="0" Width="1600" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Dienthoai_canhan" Text="Dienthoai_canhan" Left="7200" Top="0" Width="1400" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ten_he" Text="Ten_he" Left="8600" Top="0" Width="2200" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Nganh_Trung_Tuyen" Text="Nganh_Trung_Tuyen" Left="10800" Top="0" Width="2400" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Tong_diem" Text="Tong_diem" Left="13200" Top="0" Width="1000" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Footer" Height="1800"><Field Name="Tieu_de_noi_ky" Text="" Left="9200" Top="200" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_chuc_danh1" Text="" Left="9200" Top="500" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_nguoi_ky1" Text="" Left="9200" Top="1400" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('DanhSachHoSoTrungTuyenTongHop', '<Reports><Report Name="DanhSachHoSoTrungTuyenTongHop" Orientation="Portrait" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="9700" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="9700" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="9700" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="PageHeader" Height="600"><Field Name="h_Ma_ho_so" Text="Mã HS" Left="0" Top="0" Width="900" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ho_ten" Text="Họ và tên" Left="900" Top="0" Width="2700" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ngay_sinh" Text="Ngày sinh" Left="3600" Top="0" Width="1300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Gioi_tinh" Text="Giới tính" Left="4900" Top="0" Width="800" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Nganh_Trung_Tuyen" Text="Ngành trúng tuyển" Left="5700" Top="0" Width="3000" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Tong_diem" Text="Tổng điểm" Left="8700" Top="0" Width="1000" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Detail" Height="330"><Field Name="d_Ma_ho_so" Text="Ma_ho_so" Left="0" Top="0" Width="900" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ho_ten" Text="Ho_ten" Left="900" Top="0" Width="2700" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ngay_sinh" Text="Ngay_sinh" Left="3600" Top="0" Width="1300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" Format="dd/MM/yyyy" /><Field Name="d_Gioi_tinh" Text="Gioi_tinh" Left="4900" Top="0" Width="800" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Nganh_Trung_Tuyen" Text="Nganh_Trung_Tuyen" Left="5700" Top="0" Width="3000" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Tong_diem" Text="Tong_diem" Left="8700" Top="0" Width="1000" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Footer" Height="1800"><Field Name="Tieu_de_noi_ky" Text="" Left="4700" Top="200" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_chuc_danh1" Text="" Left="4700" Top="500" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_nguoi_ky1" Text="" Left="4700" Top="1400" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('GiayBaoNhapHoc', '<Reports><Report Name="GiayBaoNhapHoc" Orientation="Portrait" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="10000" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="Detail" Height="6400"><Field Name="d_Ho_ten" Text=''"Họ và tên: " &amp; Ho_ten'' Left="500" Top="0" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Ngay_sinh" Text=''"Ngày sinh: " &amp; Format(Ngay_sinh, "dd/MM/yyyy")'' Left="500" Top="450" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Dia_chi_bao_tin" Text=''"Địa chỉ: " &amp; Dia_chi_bao_tin'' Left="500" Top="900" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Ten_he" Text=''"Đã trúng tuyển hệ: " &amp; Ten_he'' Left="500" Top="1350" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Nganh_Trung_Tuyen" Text=''"Ngành: " &amp; Nganh_Trung_Tuyen'' Left="500" Top="1800" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Khoa_hoc" Text=''"Khóa học: " &amp; Khoa_hoc'' Left="500" Top="2250" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Thoi_gian" Text=''"Thời gian nhập học: " &amp; Thoi_gian'' Left="500" Top="2700" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Dia_diem" Text=''"Địa điểm: " &amp; Dia_diem'' Left="500" Top="3150" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Ngay_nhap" Text=''"Ngày " &amp; Format(Ngay_nhap, "dd/MM/yyyy")'' Left="500" Top="3600" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="SubReport1" Text="" Left="500" Top="4150" Width="9000" Height="2000" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /></Section><Section Type="Footer" Height="1800"><Field Name="Tieu_de_noi_ky" Text="" Left="5000" Top="200" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_chuc_danh1" Text="" Left="5000" Top="500" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_nguoi_ky1" Text="" Left="5000" Top="1400" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('GiayBaoNhapHocQuanSu', '<Reports><Report Name="GiayBaoNhapHocQuanSu" Orientation="Portrait" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="10000" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="Detail" Height="4200"><Field Name="d_Ho_ten" Text=''"Họ và tên: " &amp; Ho_ten'' Left="500" Top="0" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Ngay_sinh" Text=''"Ngày sinh: " &amp; Format(Ngay_sinh, "dd/MM/yyyy")'' Left="500" Top="450" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Dia_chi_bao_tin" Text=''"Địa chỉ: " &amp; Dia_chi_bao_tin'' Left="500" Top="900" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Ten_he" Text=''"Đã trúng tuyển hệ: " &amp; Ten_he'' Left="500" Top="1350" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Nganh_Trung_Tuyen" Text=''"Ngành: " &amp; Nganh_Trung_Tuyen'' Left="500" Top="1800" Width="9500" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /></Section><Section Type="Footer" Height="1800"><Field Name="Tieu_de_noi_ky" Text="" Left="5000" Top="200" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_chuc_danh1" Text="" Left="5000" Top="500" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_nguoi_ky1" Text="" Left="5000" Top="1400" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('GiayBaoNhapHocSub', '<Reports><Report Name="GiayBaoNhapHocSub" Orientation="Portrait" PaperSize="A4"><Section Type="PageHeader" Height="600"><Field Name="h_STT" Text="STT" Left="0" Top="0" Width="700" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ten_khoan_thu" Text="Khoản thu" Left="700" Top="0" Width="5300" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_So_tien" Text="Số tiền" Left="6000" Top="0" Width="2000" Height="600" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /></Section><Section Type="Detail" Height="330"><Field Name="d_STT" Text="STT" Left="0" Top="0" Width="700" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="d_Ten_khoan_thu" Text="Ten_khoan_thu" Left="700" Top="0" Width="5300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_So_tien" Text="So_tien" Left="6000" Top="0" Width="2000" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('DanhSachTemPhongBiThu', '<Reports><Report Name="DanhSachTemPhongBiThu" Orientation="Portrait" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="10000" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="10000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="Detail" Height="1500"><Field Name="d_Ho_ten" Text=''"Kính gửi: " &amp; Ho_ten'' Left="500" Top="100" Width="9000" Height="400" Calculated="True" FontName="Times New Roman" FontSize="13" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="d_Dia_chi_bao_tin" Text=''"Địa chỉ: " &amp; Dia_chi_bao_tin'' Left="500" Top="550" Width="9000" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="d_Dienthoai_canhan" Text=''"Điện thoại: " &amp; Dienthoai_canhan'' Left="500" Top="1000" Width="9000" Height="400" Calculated="True" FontName="Times New Roman" FontSize="12" FontBold="False" Align="LeftTop" CanGrow="True" /></Section></Report></Reports>');
INSERT IGNORE INTO ReportView(ReportName, ReportNote) VALUES ('TongHopNopGiayToTuyenSinh', '<Reports><Report Name="TongHopNopGiayToTuyenSinh" Orientation="Landscape" PaperSize="A4"><Section Type="Header" Height="1750"><Field Name="Tieu_de_ten_bo" Text="" Left="0" Top="0" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de_Ten_truong" Text="" Left="0" Top="300" Width="6000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="LeftTop" CanGrow="True" /><Field Name="Tieu_de1" Text="" Left="0" Top="750" Width="15000" Height="400" Calculated="False" FontName="Times New Roman" FontSize="14" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de2" Text="" Left="0" Top="1150" Width="15000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de3" Text="" Left="0" Top="1450" Width="15000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /></Section><Section Type="PageHeader" Height="900"><Field Name="h_Ma_ho_so" Text="Mã HS" Left="0" Top="0" Width="1000" Height="900" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ho_ten" Text="Họ và tên" Left="1000" Top="0" Width="2800" Height="900" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ngay_sinh" Text="Ngày sinh" Left="3800" Top="0" Width="1300" Height="900" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="h_Ten_nganh" Text="Ngành" Left="5100" Top="0" Width="1900" Height="900" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" BorderStyle="Solid" /><Field Name="Le_trai" Text="" Left="7000" Top="0" Width="15" Height="900" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" /><Field Name="Do_rong" Text="" Left="7000" Top="880" Width="8000" Height="20" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" /></Section><Section Type="Detail" Height="330"><Field Name="d_Ma_ho_so" Text="Ma_ho_so" Left="0" Top="0" Width="1000" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ho_ten" Text="Ho_ten" Left="1000" Top="0" Width="2800" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /><Field Name="d_Ngay_sinh" Text="Ngay_sinh" Left="3800" Top="0" Width="1300" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" BorderStyle="Solid" Format="dd/MM/yyyy" /><Field Name="d_Ten_nganh" Text="Ten_nganh" Left="5100" Top="0" Width="1900" Height="330" Calculated="True" FontName="Times New Roman" FontSize="11" FontBold="False" Align="LeftTop" BorderStyle="Solid" CanGrow="True" /></Section><Section Type="Footer" Height="1800"><Field Name="Tieu_de_noi_ky" Text="" Left="10000" Top="200" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="False" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_chuc_danh1" Text="" Left="10000" Top="500" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /><Field Name="Tieu_de_nguoi_ky1" Text="" Left="10000" Top="1400" Width="5000" Height="300" Calculated="False" FontName="Times New Roman" FontSize="11" FontBold="True" Align="CenterMiddle" CanGrow="True" /></Section></Report></Reports>');

-- Catalogues of the admission screens that no menu opens yet (frmTruongTHPT, frmDotDangKyTuyenSinh,
-- frmChiTieuTuyenSinh): schools, registration rounds by way of admission, admission quotas.
CREATE TABLE IF NOT EXISTS svTruongTHPT (
    ID_truong_THPT INT AUTO_INCREMENT PRIMARY KEY,
    Ma_truong_THPT VARCHAR(20) NULL,
    Ten_truong_THPT VARCHAR(200) NULL,
    Dia_chi_truong_THPT VARCHAR(300) NULL,
    Ma_tinh_THPT VARCHAR(20) NULL,
    Ten_tinh_THPT VARCHAR(200) NULL,
    Ma_huyen_THPT VARCHAR(20) NULL,
    Ten_huyen_THPT VARCHAR(200) NULL,
    ID_kv_THPT INT NULL,
    Truong_DTNT BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS svTuyenSinhPhuongThucXetTuyen (
    ID_phuong_thuc_xet_tuyen INT AUTO_INCREMENT PRIMARY KEY,
    Ten_phuong_thuc_xet_tuyen VARCHAR(200) NULL
);

CREATE TABLE IF NOT EXISTS svTuyenSinhDotDangKy (
    Nam_tuyen_sinh INT NOT NULL,
    Dot_tuyen_sinh INT NOT NULL,
    ID_phuong_thuc_xet_tuyen INT NOT NULL,
    Tu_ngay DATETIME NULL,
    Den_ngay DATETIME NULL,
    PRIMARY KEY (Nam_tuyen_sinh, Dot_tuyen_sinh, ID_phuong_thuc_xet_tuyen)
);

CREATE TABLE IF NOT EXISTS svChiTieuTuyenSinh (
    ID_chi_tieu_tuyen_sinh INT AUTO_INCREMENT PRIMARY KEY,
    ID_he INT NOT NULL DEFAULT 0,
    ID_nganh INT NOT NULL DEFAULT 0,
    Nam_tuyen_sinh INT NOT NULL DEFAULT 0,
    Chi_tieu_tuyen_sinh INT NOT NULL DEFAULT 0,
    Chi_tieu_tuyen_sinh1 INT NOT NULL DEFAULT 0,
    Diem_san_xet_tuyen DOUBLE NOT NULL DEFAULT 0
);

-- Tổ hợp xét tuyển of the admission branches per year (frmToHopXetTuyen); Diem_chenh_to_hop is the offset
-- entered on frmChiTieuTuyenSinhEVRIMEX.
CREATE TABLE IF NOT EXISTS svTuyenSinhToHopXetTuyen (
    ID_to_hop_xet_tuyen INT AUTO_INCREMENT PRIMARY KEY,
    ID_nganh_tuyen_sinh INT NOT NULL DEFAULT 0,
    Nam_tuyen_sinh INT NOT NULL DEFAULT 0,
    Ma_to_hop VARCHAR(20) NOT NULL DEFAULT '',
    Ten_to_hop_xet_tuyen VARCHAR(200) NOT NULL DEFAULT '',
    M1 VARCHAR(100) NOT NULL DEFAULT '',
    M2 VARCHAR(100) NOT NULL DEFAULT '',
    M3 VARCHAR(100) NOT NULL DEFAULT '',
    HS1 DOUBLE NOT NULL DEFAULT 1,
    HS2 DOUBLE NOT NULL DEFAULT 1,
    HS3 DOUBLE NOT NULL DEFAULT 1,
    Diem_xet_tuyen_THPT DOUBLE NOT NULL DEFAULT 0,
    Diem_xet_tuyen_HB DOUBLE NOT NULL DEFAULT 0,
    Diem_chenh_to_hop DOUBLE NOT NULL DEFAULT 0
);

-- Nguyện vọng of an applicant (frmTuyenSinhHoSoXetTuyenEVRIMEX): branch, combination, way of admission
-- (1 THPT marks, 2 school record), round; the applicant's file keeps the combination and round admitted.
CREATE TABLE IF NOT EXISTS svTuyenSinhDangKyXetTuyen (
    ID_dang_ky INT AUTO_INCREMENT PRIMARY KEY,
    ID_ho_so INT NOT NULL,
    Thu_tu_xet INT NOT NULL DEFAULT 1,
    ID_nganh INT NOT NULL DEFAULT 0,
    ID_to_hop_xet_tuyen INT NOT NULL DEFAULT 0,
    ID_phuong_thuc_xet_tuyen INT NOT NULL DEFAULT 1,
    Dot_xet INT NOT NULL DEFAULT 1,
    Tong_diem_xet_tuyen DOUBLE NOT NULL DEFAULT 0,
    Trung_tuyen BOOLEAN NOT NULL DEFAULT 0,
    KEY IX_svTuyenSinhDangKyXetTuyen_HoSo (ID_ho_so)
);
ALTER TABLE svHoSoTuyenSinh ADD COLUMN IF NOT EXISTS ID_to_hop_xet_tuyen INT NOT NULL DEFAULT 0;
ALTER TABLE svHoSoTuyenSinh ADD COLUMN IF NOT EXISTS ID_to_hop_xet_tuyen1 INT NOT NULL DEFAULT 0;
ALTER TABLE svHoSoTuyenSinh ADD COLUMN IF NOT EXISTS Dot_xet INT NOT NULL DEFAULT 1;

-- Hồ sơ tuyển sinh read from a file (KDCN version, frmImportHoSoTuyenSinhKDCN) and the enrolment places
-- (frmDiaDiemNhapHoc).
CREATE TABLE IF NOT EXISTS svHoSoTuyenSinhKDCN (
    ID_ho_so INT AUTO_INCREMENT PRIMARY KEY,
    Ma_ho_so INT NOT NULL DEFAULT 0,
    So_ho_so VARCHAR(30) NOT NULL DEFAULT '',
    Ma_sinh_vien VARCHAR(30) NOT NULL DEFAULT '',
    Ma_vach VARCHAR(50) NOT NULL DEFAULT '',
    SBD VARCHAR(30) NOT NULL DEFAULT '',
    Ho_ten VARCHAR(200) NOT NULL DEFAULT '',
    Ngay_sinh DATETIME NULL,
    ID_gioi_tinh INT NOT NULL DEFAULT 0,
    CMND VARCHAR(30) NOT NULL DEFAULT '',
    Dienthoai_canhan VARCHAR(30) NOT NULL DEFAULT '',
    Email VARCHAR(100) NOT NULL DEFAULT '',
    Dia_chi_bao_tin VARCHAR(300) NOT NULL DEFAULT '',
    Doi_tuong VARCHAR(50) NOT NULL DEFAULT '',
    ID_khu_vuc_tuyen_sinh INT NOT NULL DEFAULT 0,
    ID_nganh_nhap_hoc INT NOT NULL DEFAULT 0,
    ID_to_hop_xet_tuyen INT NOT NULL DEFAULT 0,
    ID_truong_THPT INT NOT NULL DEFAULT 0,
    Ma_tinh_THPT VARCHAR(20) NOT NULL DEFAULT '',
    Ma_huyen_THPT VARCHAR(20) NOT NULL DEFAULT '',
    Diem1 DOUBLE NOT NULL DEFAULT 0,
    Diem2 DOUBLE NOT NULL DEFAULT 0,
    Diem3 DOUBLE NOT NULL DEFAULT 0,
    Diem_UT_DT DOUBLE NOT NULL DEFAULT 0,
    Diem_UT_KV DOUBLE NOT NULL DEFAULT 0,
    Tong_diem DOUBLE NOT NULL DEFAULT 0,
    Nam_tot_nghiep INT NOT NULL DEFAULT 0,
    Nam_tuyen_sinh INT NOT NULL DEFAULT 0,
    Dot_thi_tuyen_sinh VARCHAR(20) NOT NULL DEFAULT '',
    Khoa_nhap_hoc VARCHAR(20) NOT NULL DEFAULT '',
    So_ban_nhap_hoc INT NOT NULL DEFAULT 0,
    Xep_hang_hanh_kiem VARCHAR(50) NOT NULL DEFAULT '',
    Xep_hang_hoc_luc VARCHAR(50) NOT NULL DEFAULT '',
    TTTT BOOLEAN NOT NULL DEFAULT 0,
    Xet_diem_hoc_ba BOOLEAN NOT NULL DEFAULT 0,
    Dang_xet_tuyen VARCHAR(20) NOT NULL DEFAULT '',
    Dia_diem_nhap_hoc VARCHAR(300) NOT NULL DEFAULT '',
    Dia_chi_nhap_hoc VARCHAR(300) NOT NULL DEFAULT '',
    Thoi_gian_nhap_hoc VARCHAR(200) NOT NULL DEFAULT '',
    CreateDate DATETIME NULL,
    ModifyDate DATETIME NULL,
    ModifyUserName VARCHAR(50) NULL,
    KEY IX_svHoSoTuyenSinhKDCN_CMND (CMND)
);

CREATE TABLE IF NOT EXISTS svDiaDiemNhapHocKDCN (
    ID_dia_diem_nhap_hoc INT AUTO_INCREMENT PRIMARY KEY,
    Dia_diem_nhap_hoc VARCHAR(300) NOT NULL DEFAULT '',
    Dia_chi_nhap_hoc VARCHAR(300) NOT NULL DEFAULT '',
    Thoi_gian_nhap_hoc VARCHAR(200) NOT NULL DEFAULT ''
);

-- Biên lai thu (Loai 1: phiếu thu, 0: phiếu chi trả lại), one row per fee type (ID_thu_chi) of a receipt; and the
-- amounts each student owes (Loai_khoan 1: học phí, 2: kinh phí đào tạo) that the debt summary sets them against.
CREATE TABLE IF NOT EXISTS svBienLaiThu (
    ID_bien_lai INT AUTO_INCREMENT PRIMARY KEY,
    So_phieu VARCHAR(30) NOT NULL DEFAULT '',
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL DEFAULT 1,
    Nam_hoc VARCHAR(20) NOT NULL DEFAULT '',
    Loai INT NOT NULL DEFAULT 1,
    ID_thu_chi INT NOT NULL DEFAULT 0,
    So_tien_thu_chi DOUBLE NOT NULL DEFAULT 0,
    Ngay_thu DATETIME NULL,
    Huy_phieu BOOLEAN NOT NULL DEFAULT 0,
    KEY IX_svBienLaiThu_sv (ID_sv)
);

CREATE TABLE IF NOT EXISTS svHocPhiPhaiNop (
    ID_sv INT NOT NULL,
    Hoc_ky INT NOT NULL,
    Nam_hoc VARCHAR(20) NOT NULL,
    Loai_khoan INT NOT NULL DEFAULT 1,
    So_tien DOUBLE NOT NULL DEFAULT 0,
    PRIMARY KEY (ID_sv, Hoc_ky, Nam_hoc, Loai_khoan)
);
