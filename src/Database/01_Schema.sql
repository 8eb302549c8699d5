-- VeltaVo database schema (T-SQL). Run this file, then 02_Seed.sql, on a new empty database.
-- Batches are separated by lines holding only GO. One CREATE TABLE per batch.
-- Tables and columns are those the program's SQL reads or writes (src/*.vb), and those behind
-- the library helpers (settings, SQL templates, login diary, audit log, catalogue registry, report bank).
-- Work tables are not created here: the program makes and drops them itself at run time
-- (tmp_ChiTietCongNo<user>, Z_ChiTietCongNo_<user>, tmp_Table<user>_NNN, vtsView* views).
-- Amounts are money (ISNULL(SUM(PsNo),'') must give 0), dates are datetime (compared with 2100-01-01),
-- flags are bit NOT NULL DEFAULT 0 (read back as Boolean).

-- =====================================================================
-- Document ledger
-- =====================================================================

-- Document header, one row per document. Chung_Tu is the document number.
CREATE TABLE SoCai (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chung_Tu nvarchar(20) NOT NULL UNIQUE,
    LoaiCT nvarchar(15) NULL,
    Ngay datetime NULL,
    Gio nvarchar(10) NULL,
    IDCuaHang int NULL,
    KhachHang nvarchar(20) NULL,
    NhanVien nvarchar(20) NULL,
    Kho nvarchar(20) NULL,
    NganHang nvarchar(20) NULL,
    KhoanMuc nvarchar(20) NULL,
    PsNo money NULL,
    PsCo money NULL,
    PhaiTra money NULL,
    TienHang money NULL,
    MucThue decimal(18,4) NULL,
    TienThue money NULL,
    NgayHenTra datetime NULL,
    PhieuDatHang nvarchar(20) NULL,
    TinhTrang int NULL,
    ChietKhau int NULL,
    TienTe nvarchar(10) NULL,
    LoaiTien nvarchar(10) NULL,
    TyGia decimal(18,4) NULL,
    HinhThucThanhToan nvarchar(20) NULL,
    GhiChu nvarchar(150) NULL,
    DiaChi nvarchar(255) NULL,
    MST nvarchar(50) NULL,
    NguoiMua nvarchar(100) NULL,
    SoHoaDon nvarchar(50) NULL,
    User1 int NULL,
    Date1 datetime NULL,
    User2 int NULL,
    Date2 datetime NULL
)
GO

-- Document lines. SL_QuiDoi is a divisor in cost queries: never NULL or 0.
CREATE TABLE SoCai_Detail (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chung_Tu nvarchar(20) NULL,
    HangHoa nvarchar(20) NULL,
    So_Luong decimal(18,4) NULL,
    SL_QuiDoi decimal(18,4) NOT NULL DEFAULT 1,
    DonGia money NULL,
    KhuyenMai money NULL,
    ChietKhau money NULL,
    ThanhTien money NULL,
    DVT nvarchar(10) NULL,
    SoLo nvarchar(20) NULL,
    Kho nvarchar(20) NULL,
    GiaVon money NULL,
    SL_GiaVon decimal(18,4) NULL,
    TinhTrang int NULL,
    SoHoaDon nvarchar(50) NULL,
    NgayHoaDon datetime NULL
)
GO

-- Payments against a document: SoPhieu = the paid invoice or advance, Chung_Tu = the paying document.
CREATE TABLE SoCai_PhieuThu (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chung_Tu nvarchar(20) NULL,
    SoPhieu nvarchar(20) NULL,
    ThanhToan money NULL
)
GO

CREATE TABLE SoCai_NhanVien (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chung_Tu nvarchar(20) NULL,
    NhanVien nvarchar(20) NULL
)
GO

-- Goods issued to an employee (in transit) per document line.
CREATE TABLE SoCai_TamXuat (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_SoCai_Detail int NULL,
    SL_TamXuat decimal(18,4) NULL,
    SL_TraLai decimal(18,4) NULL
)
GO

-- Quotation approval; ID = SoCai.ID of the quotation, Duyet = 1 once approved (SoCai.TinhTrang, usDuyetTinhTrang).
CREATE VIEW SoCai_BaoGia AS
SELECT ID, CASE WHEN TinhTrang=1 THEN 1 ELSE 0 END AS Duyet FROM SoCai WHERE LoaiCT='BaoGia'
GO

-- Outstanding-invoice snapshot. Filled by INSERT ... SELECT without a column list:
-- the columns and their order must stay exactly these.
CREATE TABLE SoCai_CongNo (
    STT bigint NULL,
    NgayHenTra datetime NULL,
    Chung_Tu nvarchar(20) NULL,
    Ngay datetime NULL,
    KhachHang nvarchar(100) NULL,
    DiaChi nvarchar(255) NULL,
    NhanVien nvarchar(100) NULL,
    TienHang money NULL,
    MucThue decimal(18,4) NULL,
    TienThue money NULL,
    TongTien money NULL,
    ThanhToan money NULL,
    ConLai money NULL
)
GO

-- Payroll documents; Thang = month + 12 * year.
CREATE TABLE SoCai_TinhLuong (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Thang int NULL,
    Chung_Tu nvarchar(20) NULL
)
GO

-- Marketplace orders imported from Excel. TinhTrang 0..5.
CREATE TABLE SoCai_TMDT (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MaDonHang nvarchar(50) NULL,
    TenHang nvarchar(255) NULL,
    MauSac nvarchar(100) NULL,
    NgayDat datetime NULL,
    NgayGui datetime NULL,
    MaVanDon nvarchar(50) NULL,
    VanChuyen nvarchar(100) NULL,
    GiaGoc money NULL,
    KhuyenMai money NULL,
    TroGia money NULL,
    GiaBan money NULL,
    SoLuong decimal(18,4) NULL,
    TienHang money NULL,
    Phi_GiaoDich money NULL,
    Phai_ThanhToan money NULL,
    HT_ThanhToan nvarchar(100) NULL,
    KhachHang nvarchar(100) NULL,
    DienThoai nvarchar(50) NULL,
    DiaChi nvarchar(255) NULL,
    TinhTrang int NULL,
    MaSan nvarchar(20) NULL,
    User1 int NULL,
    Date1 datetime NULL,
    User2 int NULL,
    Date2 datetime NULL,
    IDCuaHang int NULL
)
GO

-- Delivery plan of an order (SoPhieu = order number).
CREATE TABLE SoCai_KeHoach_GiaoHang (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SoPhieu nvarchar(20) NULL,
    Dot int NULL,
    Ngay datetime NULL
)
GO

-- Copy of a document (header and lines) taken before it is edited (Xoa 0) or deleted (Xoa 1).
CREATE TABLE Delete_SoCai (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Xoa bit NOT NULL DEFAULT 0,
    Lan int NULL,
    LyDoXoaSua nvarchar(50) NULL,
    LoaiCT nvarchar(15) NULL,
    Chung_tu nvarchar(20) NULL,
    Ngay datetime NULL,
    IDCuaHang int NULL,
    Nhanvien nvarchar(20) NULL,
    KhachHang nvarchar(20) NULL,
    MST nvarchar(50) NULL,
    NguoiMua nvarchar(100) NULL,
    Diachi nvarchar(255) NULL,
    Ghichu nvarchar(150) NULL,
    Kho nvarchar(20) NULL,
    PsNo money NULL,
    PsCo money NULL,
    NgayHenTra datetime NULL,
    Gio nvarchar(10) NULL,
    SoHoaDon nvarchar(50) NULL,
    KhoanMuc nvarchar(20) NULL,
    ID_Socai_detail int NULL,
    HangHoa nvarchar(20) NULL,
    So_Luong decimal(18,4) NULL,
    DVT nvarchar(10) NULL,
    SoLo nvarchar(20) NULL,
    DonGia money NULL,
    ChietKhau money NULL,
    KhuyenMai money NULL,
    ThanhTien money NULL,
    user1 int NULL,
    date1 datetime NULL,
    user2 int NULL,
    date2 datetime NULL
)
GO

-- Warranty documents (numbers such as NBH.24.0001).
CREATE TABLE SoBaoHanh (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chung_Tu nvarchar(20) NULL,
    LoaiCT nvarchar(15) NULL,
    Ngay datetime NULL,
    KhachHang nvarchar(20) NULL
)
GO

-- Website orders kept in this database (Web_Salesoft_Save_Data), or in the website database.
CREATE TABLE DatHang (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chung_tu nvarchar(20) NULL,
    LoaiCT nvarchar(15) NULL,
    Ngay datetime NULL,
    KhachHang nvarchar(20) NULL
)
GO

CREATE TABLE DatHang_ChiTiet (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chung_tu nvarchar(20) NULL,
    HangHoa nvarchar(20) NULL,
    So_Luong decimal(18,4) NULL,
    DonGia money NULL,
    TinhTrang int NULL
)
GO

-- =====================================================================
-- Catalogues
-- =====================================================================

-- Document types. The flag columns drive every ledger query (INNER JOIN DM_ChungTu, flag=1).
-- DonGia = DM_HangHoa price column for the type; DauKy = opening-balance type;
-- QuyenThemMoi/QuyenSua/QuyenXoa = ",id,id," lists of rights ids.
CREATE TABLE DM_ChungTu (
    LoaiCT nvarchar(15) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    OK bit NOT NULL DEFAULT 0,
    BanHang bit NOT NULL DEFAULT 0,
    TangKho bit NOT NULL DEFAULT 0,
    GiamKho bit NOT NULL DEFAULT 0,
    TangNo bit NOT NULL DEFAULT 0,
    GiamNo bit NOT NULL DEFAULT 0,
    TangNoNCC bit NOT NULL DEFAULT 0,
    GiamNoNCC bit NOT NULL DEFAULT 0,
    TangNo_NhanVien bit NOT NULL DEFAULT 0,
    GiamNo_NhanVien bit NOT NULL DEFAULT 0,
    TangTienMat bit NOT NULL DEFAULT 0,
    GiamTienMat bit NOT NULL DEFAULT 0,
    TangNganHang bit NOT NULL DEFAULT 0,
    GiamNganHang bit NOT NULL DEFAULT 0,
    TinhGiaVon bit NOT NULL DEFAULT 0,
    DauKy bit NOT NULL DEFAULT 0,
    DonGia nvarchar(50) NULL,
    QuyenThemMoi nvarchar(250) NULL,
    QuyenSua nvarchar(250) NULL,
    QuyenXoa nvarchar(250) NULL
)
GO

-- Items. IDDaiLy, NuocSanXuat, HangSanXuat, NgayNhap are the columns of the central upload copy;
-- SLTon is the stock figure of the website copy.
CREATE TABLE DM_HangHoa (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(255) NULL,
    NhomHang nvarchar(20) NULL,
    DVT nvarchar(10) NULL,
    Bo bit NOT NULL DEFAULT 0,
    QuanLyLo bit NOT NULL DEFAULT 0,
    Ma1 nvarchar(50) NULL,
    MaCu nvarchar(50) NULL,
    Mota nvarchar(max) NULL,
    GiaLe money NULL,
    GiaSi money NULL,
    GiaNhap money NULL,
    GiaNhap_USD money NULL,
    Cap1 money NULL,
    Cap2 money NULL,
    Cap3 money NULL,
    Cap4 money NULL,
    KhuyenMaiBanLe money NULL,
    KhuyenMaiBanBuon money NULL,
    KhuyenMaiNhap money NULL,
    PhuongAnGia nvarchar(20) NULL,
    MaLienKet nvarchar(20) NULL,
    NuocSX nvarchar(20) NULL,
    HangSX nvarchar(20) NULL,
    UploadWeb bit NOT NULL DEFAULT 0,
    IDDaiLy int NULL,
    NuocSanXuat nvarchar(100) NULL,
    HangSanXuat nvarchar(100) NULL,
    NgayNhap datetime NULL,
    SLTon decimal(18,4) NULL,
    User1 int NULL,
    Date1 datetime NULL,
    User2 int NULL,
    Date2 datetime NULL
)
GO

CREATE TABLE DM_NhomHang (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL
)
GO

CREATE TABLE DM_HangHoa_LienKet (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(255) NULL
)
GO

CREATE TABLE DM_NuocSanXuat (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL
)
GO

CREATE TABLE DM_HangSX (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL
)
GO

-- Price plans: percentages added to the purchase price.
CREATE TABLE DM_PhuongAnGia (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    GiaLe decimal(18,4) NULL,
    GiaSi decimal(18,4) NULL,
    Cap1 decimal(18,4) NULL,
    Cap2 decimal(18,4) NULL,
    Cap3 decimal(18,4) NULL,
    Cap4 decimal(18,4) NULL
)
GO

-- Per-item price plan: amounts added to the purchase price.
CREATE TABLE BG_PhuongAnGia (
    HangHoa nvarchar(20) NOT NULL PRIMARY KEY,
    GiaLe money NULL,
    GiaSi money NULL
)
GO

-- Gift items: HangHoa = linked-item group (DM_HangHoa_LienKet.Ma), HangKhuyenMai = the gift item.
CREATE TABLE BG_KhuyenMai (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    HangHoa nvarchar(20) NULL,
    HangKhuyenMai nvarchar(20) NULL,
    So_Luong decimal(18,4) NULL,
    LoaiGia nvarchar(20) NULL
)
GO

-- Customers and suppliers.
CREATE TABLE DM_KhachHang (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    DiaChi nvarchar(255) NULL,
    DienThoai nvarchar(50) NULL,
    Fax nvarchar(50) NULL,
    IDCuaHang int NULL,
    LaKhachHang bit NOT NULL DEFAULT 0,
    LaNhaCungCap bit NOT NULL DEFAULT 0,
    NhanVien nvarchar(20) NULL,
    NhomKH nvarchar(20) NULL,
    User1 int NULL,
    Date1 datetime NULL,
    User2 int NULL,
    Date2 datetime NULL
)
GO

-- Customer-specific prices.
CREATE TABLE DM_KhachHang_DonGia (
    KhachHang nvarchar(20) NOT NULL,
    HangHoa nvarchar(20) NOT NULL,
    DonGia money NULL,
    KhuyenMai money NULL,
    GiaMua money NULL,
    KhuyenMaiMua money NULL,
    PRIMARY KEY (KhachHang, HangHoa)
)
GO

CREATE TABLE DM_KhachHang_GiaoDich (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    KhachHang nvarchar(20) NULL,
    Ngay datetime NULL,
    NhanVien nvarchar(20) NULL,
    NoiDung nvarchar(255) NULL,
    Gio nvarchar(10) NULL,
    IDDanhMuc int NULL,
    User1 int NULL,
    Date1 datetime NULL
)
GO

-- Items a customer buys; inserting a pair twice must fail.
CREATE TABLE DM_KhachHang_HangHoa (
    KhachHang nvarchar(20) NOT NULL,
    HangHoa nvarchar(20) NOT NULL,
    TenHang nvarchar(255) NULL,
    DVT nvarchar(10) NULL,
    PRIMARY KEY (KhachHang, HangHoa)
)
GO

CREATE TABLE KhachHang_NguoiGiaoDich (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    KhachHang nvarchar(20) NULL,
    NguoiLienHe nvarchar(100) NULL,
    DienThoai nvarchar(50) NULL,
    Email nvarchar(100) NULL
)
GO

-- Customer groups; QuyenXem = ",id," list of users who may see the group.
CREATE TABLE DM_NhomKH (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    STT int NULL,
    QuyenXem nvarchar(500) NULL
)
GO

CREATE TABLE DM_NhanVien (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    IDCuaHang int NULL,
    ChucVu nvarchar(20) NULL,
    User1 int NULL,
    Date1 datetime NULL,
    User2 int NULL,
    Date2 datetime NULL
)
GO

-- Positions; NhomThuong 1..3 (bonus basis).
CREATE TABLE DM_ChucVu (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    PhuCapLuong money NULL,
    ViTri int NULL,
    NhomThuong int NULL,
    User1 int NULL,
    Date1 datetime NULL,
    User2 int NULL,
    Date2 datetime NULL
)
GO

CREATE TABLE DM_ChucVu_MucThuong (
    ChucVu nvarchar(20) NOT NULL,
    LoaiHang nvarchar(20) NOT NULL,
    MucThuong decimal(18,4) NULL,
    PRIMARY KEY (ChucVu, LoaiHang)
)
GO

CREATE TABLE DM_LoaiHang (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL
)
GO

-- Warehouses; QuyenNhap/QuyenXem = ",id," lists.
CREATE TABLE DM_Kho (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    TenThuKho nvarchar(100) NULL,
    QuyenNhap nvarchar(250) NULL,
    QuyenXem nvarchar(250) NULL,
    IDCuaHang int NULL
)
GO

CREATE TABLE DM_KhuVuc (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL
)
GO

CREATE TABLE DM_NganHang (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    IDCuaHang int NULL
)
GO

CREATE TABLE DM_TienTe (
    Ma nvarchar(10) NOT NULL PRIMARY KEY,
    Ten nvarchar(50) NULL
)
GO

CREATE TABLE DM_ThanhToan (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL
)
GO

CREATE TABLE DM_DVT (
    Ma nvarchar(10) NOT NULL PRIMARY KEY,
    Ten nvarchar(50) NULL
)
GO

-- Prepaid and service cards.
CREATE TABLE DM_The (
    SoThe nvarchar(50) NOT NULL PRIMARY KEY,
    LoaiThe bit NOT NULL DEFAULT 0,
    Ngay datetime NOT NULL,
    KhachHang nvarchar(20) NULL,
    SoTien money NULL,
    GiaBan money NULL,
    DichVu nvarchar(255) NULL,
    SoLan int NULL,
    KhuyenMai money NULL
)
GO

-- Marketplaces; ArrField/ArrExcel = '#'-lists of the saved column mapping.
CREATE TABLE DM_TMDT (
    Ma nvarchar(20) NOT NULL PRIMARY KEY,
    Ten nvarchar(100) NULL,
    TinhTrang int NULL,
    ArrField nvarchar(max) NULL,
    ArrExcel nvarchar(max) NULL
)
GO

-- Generic lists: Loai 'HT.Menu' (menu items for rights), 'KhachHang.GiaoDich' (transaction kinds).
CREATE TABLE DM_DanhMuc (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Loai nvarchar(50) NULL,
    Ma nvarchar(100) NULL,
    Ten nvarchar(255) NULL,
    VietTat nvarchar(50) NULL,
    Leve int NULL,
    TT int NULL
)
GO

-- Discount programmes; TinhTrang 0 = open.
CREATE TABLE CK_ChuongTrinh (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Ten nvarchar(255) NULL,
    KhachHang nvarchar(20) NULL,
    TinhTrang int NULL
)
GO

-- Per-report print/export rights (",user," lists); no row = allowed.
CREATE TABLE DM_BaoCao (
    Ma nvarchar(100) NOT NULL PRIMARY KEY,
    Ten nvarchar(255) NULL,
    QuyenPrint nvarchar(500) NULL,
    QuyenExcel nvarchar(500) NULL
)
GO

-- Staff decisions exported to Word through a stored SQL template.
CREATE TABLE NS_QuyetDinh (
    NS_QuyetDinh int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NhanVien nvarchar(20) NULL,
    Ngay datetime NULL,
    NoiDung nvarchar(max) NULL
)
GO

-- =====================================================================
-- System
-- =====================================================================

-- Users. MatKhau holds vt.PasswordCode(password). NhomQuyen 1 = manager.
CREATE TABLE HT_Users (
    Key1 int NOT NULL PRIMARY KEY,
    TenDangNhap nvarchar(50) NULL,
    MatKhau nvarchar(200) NULL,
    Ten nvarchar(100) NULL,
    NgayKhoaSo datetime NULL,
    SoNgayKhoaSo int NULL,
    TatManHinhLoiNhuan bit NOT NULL DEFAULT 0,
    DaXoa bit NOT NULL DEFAULT 0,
    IDQuyen int NULL,
    NhomQuyen int NULL,
    NhanVien nvarchar(20) NULL,
    Email nvarchar(100) NULL,
    IDCuaHang int NULL,
    QuyenPhienBan nvarchar(255) NULL,
    CamXemGiaVon bit NOT NULL DEFAULT 0,
    QLBaoHanh bit NOT NULL DEFAULT 0,
    CamTraCuuChungTu bit NOT NULL DEFAULT 0,
    QuanTriHeThong bit NOT NULL DEFAULT 0,
    DatQuyen bit NOT NULL DEFAULT 0,
    DuyetBaoGia bit NOT NULL DEFAULT 0,
    CanhBaoDonDatHangWebsite bit NOT NULL DEFAULT 0,
    NhapTyGia bit NOT NULL DEFAULT 0,
    HeThongCanhBaoTuDong bit NOT NULL DEFAULT 0,
    QuanLyTaiLieu bit NOT NULL DEFAULT 0
)
GO

-- Login diary (vt.Save_Diary). Ngay is the date only (no time): the login checks Ngay=<today>.
CREATE TABLE HT_NhatKy (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Ngay datetime NULL,
    MayTram nvarchar(100) NULL,
    Ma_User int NOT NULL
)
GO

-- Audit log (vt.Save_TranLog): Loai 'Backup', 'KhoaSo', 'DoiMaChungTu', ...; Ngay is the date only.
CREATE TABLE HT_TranLog (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Loai nvarchar(50) NULL,
    Ngay datetime NULL,
    TieuDe nvarchar(255) NULL,
    NoiDung nvarchar(max) NULL,
    User1 int NULL
)
GO

-- Saved grid column widths.
CREATE TABLE HT_GridSize (
    FormName nvarchar(100) NOT NULL,
    GridName nvarchar(100) NOT NULL,
    ColumnName nvarchar(100) NOT NULL,
    Width int NULL,
    PRIMARY KEY (FormName, GridName, ColumnName)
)
GO

-- Catalogue registry (alias BiDanh -> table, key, sort, rights).
CREATE TABLE HT_DanhMuc (
    STT smallint NULL,
    BiDanh nvarchar(50) NOT NULL PRIMARY KEY,
    TenBang nvarchar(50) NULL,
    TenHienThi nvarchar(100) NULL,
    TruongKhoa nvarchar(50) NULL,
    TruongSapXep nvarchar(255) NULL,
    DieuKien ntext NULL,
    CamQuyen nvarchar(200) NULL,
    CamHienThi nvarchar(200) NULL,
    TruongTimKiem nvarchar(50) NULL,
    QuyenThemMoi nvarchar(250) NULL,
    QuyenSua nvarchar(250) NULL,
    QuyenXoa nvarchar(250) NULL,
    HeThong bit NOT NULL DEFAULT 0,
    User1 smallint NULL,
    Date1 datetime NULL,
    User2 smallint NULL,
    Date2 datetime NULL
)
GO

-- Catalogue fields. A field with TuBang/TruongLuu/TruongHienThi shows TuBang.TruongHienThi
-- joined on <table>.Truong = TuBang.TruongLuu. CamQuyenXem = ",user," list hidden from.
CREATE TABLE HT_DanhMuc_ChiTiet (
    BiDanh nvarchar(50) NOT NULL,
    Truong nvarchar(50) NOT NULL,
    TuBang nvarchar(50) NULL,
    TruongLuu nvarchar(50) NULL,
    TruongHienThi nvarchar(50) NULL,
    KieuDuLieu nvarchar(50) NULL,
    STT int NULL,
    TenHienThi nvarchar(100) NULL,
    CamQuyenXem nvarchar(200) NULL,
    PRIMARY KEY (BiDanh, Truong)
)
GO

-- Stores of the chain. MaDangKy = store registration code.
CREATE TABLE HT_CuaHang (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Ten nvarchar(255) NULL,
    DiaChi nvarchar(255) NULL,
    DienThoai nvarchar(50) NULL,
    MaSoThue nvarchar(50) NULL,
    KeToanTruong nvarchar(100) NULL,
    GiamDoc nvarchar(100) NULL,
    IDKhuVuc int NULL,
    KhachHang nvarchar(20) NULL,
    Kho nvarchar(20) NULL,
    MaDangKy nvarchar(100) NULL,
    User1 int NULL,
    Date1 datetime NULL,
    User2 int NULL,
    Date2 datetime NULL
)
GO

-- Forbidden functions per rights id (idUser = HT_Users.IDQuyen, IDChucNang = DM_DanhMuc.ID).
CREATE TABLE US_PhanQuyen (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    idUser int NULL,
    IDChucNang int NULL,
    CamQuyen bit NOT NULL DEFAULT 0,
    Loai nvarchar(20) NULL
)
GO

-- Report bank. Group rows have NhomBC NULL or ''; report rows name their group in NhomBC and show
-- when OK = 1. SQL = the report's data query ({TuNgay}, {DenNgay}, {DieuKien} = a predicate);
-- TenHam = the host function that builds the report's work table before it opens (CreateTable_...);
-- Tmp_BangTrungGian = the name of that work table, whose rows are the report's data when SQL is empty.
CREATE TABLE RB_Main (
    Ma nvarchar(50) NOT NULL PRIMARY KEY,
    Ten nvarchar(255) NULL,
    Icon nvarchar(50) NULL,
    NhomBC nvarchar(50) NULL,
    OK bit NOT NULL DEFAULT 0,
    TT int NULL,
    TenHam nvarchar(100) NULL,
    SQL nvarchar(max) NULL,
    Tmp_BangTrungGian nvarchar(100) NULL
)
GO

-- SQL run at the first login of each day ({Ngay} = working date minus two days).
CREATE TABLE AutoRun (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SQLString nvarchar(max) NULL
)
GO

-- Settings (vt.Get_Reg_System / vt.Save_Reg_System; clsSystem.Load_SysParam reads "Sys." + field).
CREATE TABLE HT_Registry (
    Khoa nvarchar(100) NOT NULL PRIMARY KEY,
    GiaTri nvarchar(max) NULL
)
GO

-- Stored SQL templates (ss.Get_SQL / vt.Get_SQL): Ma = template name, NoiDung = SQL text.
CREATE TABLE HT_MauSQL (
    Ma nvarchar(100) NOT NULL PRIMARY KEY,
    NoiDung nvarchar(max) NULL
)
GO
