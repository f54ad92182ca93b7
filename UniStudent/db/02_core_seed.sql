-- What the core tables need for the program to start: the genders the student lists filter on, and
-- the system parameters that frmMain.Doc_tham_so_he_thong and the screens read (Doc_tham_so).
-- Don_vi_su_dung names no particular college, so the program takes its general paths.
INSERT IGNORE INTO svGioiTinh(ID_gioi_tinh, Gioi_tinh) VALUES (0, 'Nam'), (1, 'Nữ');

INSERT IGNORE INTO htThamSoHeThong(ID_tham_so, Ten_tham_so, Gia_tri, Ghi_chu, Nhom_tham_so, ID_phan_he, Active) VALUES
('Ten_truong', 'Tên trường', 'Trường Cao đẳng', 'Tên trường in trên các báo cáo', 'Thông tin chung', 2, 1),
('Don_vi_su_dung', 'Đơn vị sử dụng', 'UNISTUDENT', 'Mã đơn vị sử dụng chương trình', 'Thông tin chung', 2, 1),
('URL_file_anh', 'Đường dẫn thư mục ảnh sinh viên', '', 'Thư mục hoặc địa chỉ chứa ảnh sinh viên', 'Thông tin chung', 2, 1),
('Hien_thi_truong_thong_tin_tuy_bien', 'Hiển thị trường thông tin tùy biến', '0', '1: cho người dùng chọn các trường hiển thị của danh sách lớp', 'Thông tin chung', 2, 1),
('Goi_nhap_hoc_giay_to_theo_khoa_hoc', 'Giấy tờ nhập học theo khóa học', '0', '1: giấy tờ phải nộp theo từng khóa học', 'Nhập học', 2, 1),
('Goi_nhap_hoc_giay_to_theo_phong', 'Giấy tờ nhập học theo phòng', '0', '1: mỗi phòng tiếp nhận chỉ thấy giấy tờ của mình', 'Nhập học', 2, 1),
('So_nguyen_vong_dang_ky_ho_tro_hoc_phi', 'Số nguyện vọng đăng ký hỗ trợ học phí', '1', '', 'Hỗ trợ học phí', 2, 1),
('URL_API', 'Địa chỉ dịch vụ tin nhắn', '', '', 'Tin nhắn, thư điện tử', 2, 1),
('Ma_truong_API', 'Mã trường trên dịch vụ tin nhắn', '', '', 'Tin nhắn, thư điện tử', 2, 1),
('From_email', 'Địa chỉ thư gửi đi', '', '', 'Tin nhắn, thư điện tử', 2, 1),
('Mail_server_host', 'Máy chủ thư', '', '', 'Tin nhắn, thư điện tử', 2, 1),
('Mail_server_port', 'Cổng máy chủ thư', '25', '', 'Tin nhắn, thư điện tử', 2, 1),
('Mail_server_username', 'Tài khoản máy chủ thư', '', '', 'Tin nhắn, thư điện tử', 2, 1),
('Mail_server_password', 'Mật khẩu máy chủ thư', '', '', 'Tin nhắn, thư điện tử', 2, 1),
('url_upload_file_minh_chung', 'Địa chỉ tải lên tệp minh chứng', '', '', 'Hỗ trợ học phí', 2, 1);
