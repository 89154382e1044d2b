-- The tables and columns that the catalogue screens read and write (SQL Server).
CREATE TABLE HR_DM_PHONG (ID_phong int IDENTITY(1,1) PRIMARY KEY, Ma_phong nvarchar(5) NOT NULL, Phong nvarchar(50) NOT NULL);
CREATE TABLE PLAN_HocKyDangKy (Ky_dang_ky int IDENTITY(1,1) PRIMARY KEY, Dot int NOT NULL, Hoc_ky int NOT NULL,
    Nam_hoc nvarchar(20) NOT NULL, Tu_ngay datetime NOT NULL, Den_ngay datetime NOT NULL, Chon_dang_ky bit NOT NULL);
CREATE TABLE STU_He (ID_he int PRIMARY KEY, Ten_he nvarchar(100) NOT NULL);
CREATE TABLE STU_Khoa (ID_khoa int PRIMARY KEY, Ma_khoa nvarchar(20) NOT NULL, Ten_khoa nvarchar(200) NOT NULL);
CREATE TABLE STU_ChuyenNganh (ID_chuyen_nganh int PRIMARY KEY, Ma_chuyen_nganh nvarchar(20) NOT NULL, Chuyen_nganh nvarchar(200) NOT NULL);
-- Its insert names no columns, so the columns keep this order.
CREATE TABLE STU_Khoa_ChuyenNganh (ID_khoa int NOT NULL, ID_chuyen_nganh int NOT NULL, ID_he int NOT NULL);
CREATE TABLE STU_DoiTuong (ID_dt int PRIMARY KEY, Ten_dt nvarchar(100) NOT NULL);
CREATE TABLE STU_KhuVuc (ID_kv int PRIMARY KEY, Ten_kv nvarchar(100) NOT NULL);
CREATE TABLE STU_TrinhDoDaoTao (ID_trinh_do int PRIMARY KEY, Ten_trinh_do nvarchar(100) NOT NULL);
CREATE TABLE STU_HocPhiNhapHoc_ChuyenNganh (ID_he int NOT NULL, ID_chuyen_nganh int NOT NULL, Nam_tuyen_sinh int NOT NULL, Phan_tram_mien_giam int);
CREATE TABLE STU_HocPhiNhapHoc_DoiTuong (ID_he int NOT NULL, ID_dt int NOT NULL, Nam_tuyen_sinh int NOT NULL, Phan_tram_mien_giam int);
CREATE TABLE STU_HocPhiNhapHoc_TrinhDoTN (ID_he int NOT NULL, ID_trinh_do int NOT NULL, Nam_tuyen_sinh int NOT NULL, Phan_tram_mien_giam int);
CREATE TABLE STU_HocPhiNhapHoc_KhuVuc (ID_he int NOT NULL, ID_kv int NOT NULL, Nam_tuyen_sinh int NOT NULL, So_tien int);
CREATE TABLE STU_Huyen (ID_huyen int PRIMARY KEY, Ten_huyen nvarchar(100) NOT NULL, ID_tinh int NOT NULL);
CREATE TABLE STU_XaPhuong (ID_xa int IDENTITY(1,1) PRIMARY KEY, Xa_phuong nvarchar(100) NOT NULL, ID_kv int, ID_huyen int NOT NULL);
