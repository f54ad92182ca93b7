-- P8 Tìm kiếm và thống kê (group 5: functions 251 to 259).
-- The statistics read the core tables (01_core.sql), rewards and discipline (20_khenthuong_kyluat.sql)
-- and the catalogues (70_catalogue.sql). Only what no other file holds is here.

-- Tôn giáo: the student record keeps ID_ton_giao; the profile statistic (255, by religion) names it here.
CREATE TABLE IF NOT EXISTS svTonGiao (
    ID_ton_giao INT AUTO_INCREMENT PRIMARY KEY,
    Ma_ton_giao VARCHAR(20) NULL,
    Ton_giao VARCHAR(200) NULL
);
