-- Sample reference rows for the SQL Server stand-in's database (T-SQL).
INSERT INTO STU_He (ID_he, Ten_he) VALUES (10, N'Cao đẳng'), (11, N'Trung cấp'), (12, N'Sơ cấp');
INSERT INTO STU_Khoa (ID_khoa, Ma_khoa, Ten_khoa) VALUES (1, N'CNTT', N'Công nghệ thông tin'), (2, N'CK', N'Cơ khí'), (3, N'KT', N'Kinh tế');
INSERT INTO STU_ChuyenNganh (ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh) VALUES
    (1, N'LTMT', N'Lập trình máy tính'), (2, N'QTM', N'Quản trị mạng máy tính'), (3, N'HAN', N'Hàn'), (4, N'KTDN', N'Kế toán doanh nghiệp');
INSERT INTO STU_DoiTuong (ID_dt, Ten_dt) VALUES (1, N'Con liệt sĩ'), (2, N'Con thương binh'), (3, N'Hộ nghèo');
INSERT INTO STU_KhuVuc (ID_kv, Ten_kv) VALUES (1, N'Khu vực 1'), (2, N'Khu vực 2'), (3, N'Khu vực 2 nông thôn'), (4, N'Khu vực 3');
INSERT INTO STU_TrinhDoDaoTao (ID_trinh_do, Ten_trinh_do) VALUES (1, N'Tốt nghiệp THCS'), (2, N'Tốt nghiệp THPT');
INSERT INTO STU_Huyen (ID_huyen, Ten_huyen, ID_tinh) VALUES
    (1, N'Thành phố Hạ Long', 22), (2, N'Thành phố Cẩm Phả', 22), (3, N'Huyện Vân Đồn', 22), (4, N'Quận Ba Đình', 1);
