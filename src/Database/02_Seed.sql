-- VeltaVo seed rows: what a new database needs to start and to run its jobs. Run after 01_Schema.sql.
-- No demo data. No row turns on a licence check (HT.DangKySanPham and the module licence flags stay absent).

-- =====================================================================
-- Administrator (login admin / password admin; MatKhau = vt.PasswordCode("admin"))
-- =====================================================================
INSERT INTO HT_Users (Key1,TenDangNhap,MatKhau,Ten,IDQuyen,NhomQuyen,IDCuaHang,DaXoa,QuanTriHeThong,DatQuyen) VALUES (1,N'admin',N'Oz43MzQ=',N'Quản trị',1,1,1,0,1,1)
GO

-- =====================================================================
-- Settings read by clsSystem.Load_SysParam ("Sys." + field name)
-- =====================================================================
INSERT INTO HT_Registry (Khoa,GiaTri) VALUES (N'Sys.ApplicationName',N'VeltaVo.exe')
GO
INSERT INTO HT_Registry (Khoa,GiaTri) VALUES (N'Sys.sAutoBackupDir',N'')
GO
INSERT INTO HT_Registry (Khoa,GiaTri) VALUES (N'Sys.bTuDongKhoaSo',N'False')
GO
INSERT INTO HT_Registry (Khoa,GiaTri) VALUES (N'Sys.iCapNhatTon',N'0')
GO

-- =====================================================================
-- Document types. Amount sides the ledger queries read:
--   customer debt  TangNo/GiamNo        : PsCo raises, PsNo lowers
--   supplier debt  TangNoNCC/GiamNoNCC  : PsNo raises, PsCo lowers
--   employee debt  TangNo_NhanVien/GiamNo_NhanVien : PsCo raises, PsNo lowers
--   cash / bank    TangTienMat/TangNganHang : PsNo in;  GiamTienMat/GiamNganHang : PsCo out
--   stock          TangKho/GiamKho : SoCai_Detail.So_Luong in / out; TinhGiaVon = used for cost of goods
-- =====================================================================
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,BanHang,GiamKho,TangNo,TinhGiaVon,DonGia) VALUES (N'HDBL',N'Hóa đơn bán lẻ',1,1,1,1,1,N'GiaLe')
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,BanHang,GiamKho,TangNo,TinhGiaVon,DonGia) VALUES (N'HDBB',N'Hóa đơn bán buôn',1,1,1,1,1,N'GiaSi')
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,TangKho,TangNoNCC,TinhGiaVon,DonGia) VALUES (N'HDMH',N'Hóa đơn mua hàng',1,1,1,1,N'GiaNhap')
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,TangKho,GiamNo) VALUES (N'HHTL',N'Hàng bán bị trả lại',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,GiamKho,GiamNoNCC) VALUES (N'HDXTL',N'Xuất trả lại nhà cung cấp',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,GiamKho) VALUES (N'HDXH',N'Xuất hủy hàng',1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,TangKho) VALUES (N'NNB',N'Nhập nội bộ',1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,GiamKho) VALUES (N'XNB',N'Xuất nội bộ',1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,GiamKho,TangNo_NhanVien) VALUES (N'XuatNhanVien',N'Xuất hàng cho nhân viên',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,GiamNo) VALUES (N'QTCKM',N'Quyết toán chiết khấu',1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,TangNo,GiamTienMat) VALUES (N'TTCKM',N'Thanh toán chiết khấu',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,TangNo,GiamTienMat) VALUES (N'ChiKhachHang',N'Chi trả khách hàng',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,DonGia) VALUES (N'BaoGia',N'Báo giá',1,N'GiaSi')
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,DonGia) VALUES (N'PhieuDatHang',N'Phiếu đặt hàng',1,N'GiaSi')
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,DonGia) VALUES (N'PhieuDatNCC',N'Phiếu đặt hàng nhà cung cấp',1,N'GiaNhap')
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,TangTienMat,GiamNo) VALUES (N'PhieuThu',N'Phiếu thu tiền mặt',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,GiamTienMat,GiamNoNCC) VALUES (N'PhieuChi',N'Phiếu chi tiền mặt',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,TangNganHang,GiamNo) VALUES (N'BaoCo',N'Giấy báo có ngân hàng',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK,GiamNganHang,GiamNoNCC) VALUES (N'BaoNo',N'Giấy báo nợ ngân hàng',1,1,1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK) VALUES (N'CDKT',N'Phiếu cân đối kế toán',1)
GO
INSERT INTO DM_ChungTu (LoaiCT,Ten,OK) VALUES (N'DKNS',N'Phiếu dự kiến ngân sách',1)
GO

-- =====================================================================
-- Currency, unit, store, marketplaces
-- =====================================================================
INSERT INTO DM_TienTe (Ma,Ten) VALUES (N'VNĐ',N'Việt Nam đồng')
GO
INSERT INTO DM_DVT (Ma,Ten) VALUES (N'Cái',N'Cái')
GO
-- First row of an IDENTITY table: ID 1.
INSERT INTO HT_CuaHang (Ten) VALUES (N'Cửa hàng chính')
GO
INSERT INTO DM_TMDT (Ma,Ten,TinhTrang) VALUES (N'SHOPEE',N'Shopee',1)
GO
INSERT INTO DM_TMDT (Ma,Ten,TinhTrang) VALUES (N'LAZADA',N'Lazada',1)
GO
INSERT INTO DM_TMDT (Ma,Ten,TinhTrang) VALUES (N'TIKI',N'Tiki',1)
GO
INSERT INTO DM_TMDT (Ma,Ten,TinhTrang) VALUES (N'TIKTOK',N'TikTok Shop',1)
GO

-- =====================================================================
-- Catalogue registry: items (item picker) and positions
-- =====================================================================
INSERT INTO HT_DanhMuc (STT,BiDanh,TenBang,TenHienThi,TruongKhoa,TruongSapXep,TruongTimKiem,HeThong) VALUES (1,N'DM_HangHoa',N'DM_HangHoa',N'Danh mục hàng hóa',N'Ma',N'Ma',N'Ten',0)
GO
INSERT INTO HT_DanhMuc (STT,BiDanh,TenBang,TenHienThi,TruongKhoa,TruongSapXep,TruongTimKiem,HeThong) VALUES (2,N'DM_ChucVu',N'DM_ChucVu',N'Danh mục chức vụ',N'Ma',N'ViTri',N'Ten',0)
GO
INSERT INTO HT_DanhMuc (STT,BiDanh,TenBang,TenHienThi,TruongKhoa,TruongSapXep,TruongTimKiem,HeThong) VALUES (90,N'HT_DanhMuc',N'HT_DanhMuc',N'Định nghĩa danh mục',N'BiDanh',N'STT',N'TenHienThi',1)
GO
INSERT INTO HT_DanhMuc (STT,BiDanh,TenBang,TenHienThi,TruongKhoa,TruongSapXep,TruongTimKiem,HeThong) VALUES (91,N'DM_ChungTu',N'DM_ChungTu',N'Cấu hình chứng từ',N'LoaiCT',N'LoaiCT',N'Ten',1)
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'Ma',N'nvarchar',1,N'Mã hàng')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'Ten',N'nvarchar',2,N'Tên hàng')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,TuBang,TruongLuu,TruongHienThi,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'NhomHang',N'DM_NhomHang',N'Ma',N'Ten',N'nvarchar',3,N'Nhóm hàng')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'DVT',N'nvarchar',4,N'ĐVT')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'GiaLe',N'money',5,N'Giá lẻ')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'GiaSi',N'money',6,N'Giá sỉ')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'GiaNhap',N'money',7,N'Giá nhập')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_HangHoa',N'GiaNhap_USD',N'money',8,N'Giá nhập USD')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_ChucVu',N'Ma',N'nvarchar',1,N'Mã chức vụ')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_ChucVu',N'Ten',N'nvarchar',2,N'Tên chức vụ')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_ChucVu',N'PhuCapLuong',N'money',3,N'Phụ cấp lương')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_ChucVu',N'ViTri',N'int',4,N'Vị trí')
GO
INSERT INTO HT_DanhMuc_ChiTiet (BiDanh,Truong,KieuDuLieu,STT,TenHienThi) VALUES (N'DM_ChucVu',N'NhomThuong',N'int',5,N'Nhóm thưởng')
GO

-- =====================================================================
-- Report bank tree: group rows (NhomBC NULL) and their reports (OK 1)
-- =====================================================================
INSERT INTO RB_Main (Ma,Ten,NhomBC,OK,TT) VALUES (N'NhomBanHang',N'Báo cáo bán hàng',NULL,1,1)
GO
INSERT INTO RB_Main (Ma,Ten,NhomBC,OK,TT) VALUES (N'NhomQuy',N'Báo cáo quỹ',NULL,1,2)
GO
INSERT INTO RB_Main (Ma,Ten,NhomBC,OK,TT,SQL) VALUES (N'BC_DoanhThuChungTu',N'Doanh thu theo chứng từ',N'NhomBanHang',1,1,N'SELECT SoCai.Ngay,SoCai.Chung_Tu,SoCai.KhachHang,DM_KhachHang.Ten AS TenKhachHang,SoCai.PsCo AS ThanhTien FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma WHERE DM_ChungTu.BanHang=1 AND SoCai.Ngay>={TuNgay} AND SoCai.Ngay<={DenNgay} AND {DieuKien} ORDER BY SoCai.Ngay,SoCai.Chung_Tu')
GO
INSERT INTO RB_Main (Ma,Ten,NhomBC,OK,TT,TenHam) VALUES (N'BC_DonDatHang',N'Đơn đặt hàng',N'NhomBanHang',1,2,N'CreateTable_DonDatHang')
GO
INSERT INTO RB_Main (Ma,Ten,NhomBC,OK,TT,TenHam) VALUES (N'BC_QuiTienMat',N'Sổ quỹ tiền mặt',N'NhomQuy',1,1,N'CreateTable_QuiTienMat')
GO

-- =====================================================================
-- SQL templates (ss.Get_SQL / vt.Get_SQL). Placeholders are replaced by the callers:
--   TonHang1             -> Ton     ; {TuNgay}, {DenNgay}, {strCondition1} = a bare predicate on DM_HangHoa/SoCai/SoCai_Detail
--   TonQuyDauKy          -> SoTien  ; {TuNgay}, {LoaiTien} = N'...', {strCondition1} = '' or 'AND Socai.IDCuaHang=n'
--   BC_CongNoChungTu     -> ConLai  ; {DenNgay}, 'AND SoCai.Ngay>={TuNgay}' (removed verbatim), {strCondition1} = ' AND SoCai.Ngay<=d'
--   BC_CongNoChungTu_NCC -> ConLai  ; same, and a condition is appended after the text (it ends inside WHERE)
-- =====================================================================
INSERT INTO HT_MauSQL (Ma,NoiDung) VALUES (N'TonHang1',N'SELECT SUM(CASE WHEN DM_ChungTu.TangKho=1 THEN ISNULL(SoCai_Detail.So_Luong,0) ELSE 0 END)-SUM(CASE WHEN DM_ChungTu.GiamKho=1 THEN ISNULL(SoCai_Detail.So_Luong,0) ELSE 0 END) AS Ton FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT INNER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma WHERE (DM_ChungTu.TangKho=1 OR DM_ChungTu.GiamKho=1) AND SoCai.Ngay>={TuNgay} AND SoCai.Ngay<={DenNgay} AND {strCondition1}')
GO
INSERT INTO HT_MauSQL (Ma,NoiDung) VALUES (N'TonQuyDauKy',N'SELECT SUM(CASE WHEN DM_ChungTu.TangTienMat=1 THEN ISNULL(SoCai.PsNo,0) ELSE 0 END)-SUM(CASE WHEN DM_ChungTu.GiamTienMat=1 THEN ISNULL(SoCai.PsCo,0) ELSE 0 END) AS SoTien FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT WHERE (DM_ChungTu.TangTienMat=1 OR DM_ChungTu.GiamTienMat=1) AND SoCai.Ngay<{TuNgay} AND ISNULL(SoCai.TienTe,N''VNĐ'')={LoaiTien} {strCondition1}')
GO
INSERT INTO HT_MauSQL (Ma,NoiDung) VALUES (N'BC_CongNoChungTu',N'SELECT SoCai.Chung_Tu,SoCai.Ngay,SoCai.NgayHenTra,SoCai.KhachHang,DM_KhachHang.Ten AS TenKhachHang,ISNULL(SoCai.PsCo,0) AS TongTien,ISNULL(SoCai.PsNo,0)+ISNULL(TT.ThanhToan,0) AS ThanhToan,ISNULL(SoCai.PsCo,0)-ISNULL(SoCai.PsNo,0)-ISNULL(TT.ThanhToan,0) AS ConLai FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma LEFT OUTER JOIN (SELECT SoPhieu,SUM(ThanhToan) AS ThanhToan FROM SoCai_PhieuThu GROUP BY SoPhieu) AS TT ON SoCai.Chung_Tu=TT.SoPhieu WHERE DM_ChungTu.BanHang=1 AND SoCai.Ngay<={DenNgay} AND SoCai.Ngay>={TuNgay} {strCondition1}')
GO
INSERT INTO HT_MauSQL (Ma,NoiDung) VALUES (N'BC_CongNoChungTu_NCC',N'SELECT SoCai.Chung_Tu,SoCai.Ngay,SoCai.NgayHenTra,SoCai.KhachHang,DM_KhachHang.Ten AS TenKhachHang,ISNULL(SoCai.PsNo,0) AS TongTien,ISNULL(SoCai.PsCo,0)+ISNULL(TT.ThanhToan,0) AS ThanhToan,ISNULL(SoCai.PsNo,0)-ISNULL(SoCai.PsCo,0)-ISNULL(TT.ThanhToan,0) AS ConLai FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma LEFT OUTER JOIN (SELECT SoPhieu,SUM(ThanhToan) AS ThanhToan FROM SoCai_PhieuThu GROUP BY SoPhieu) AS TT ON SoCai.Chung_Tu=TT.SoPhieu WHERE DM_ChungTu.TangNoNCC=1 AND SoCai.Ngay<={DenNgay} AND SoCai.Ngay>={TuNgay} {strCondition1}')
GO
