-- teldalin database: every table and view the program reads or writes (T-SQL for SQL Server).
-- The SQL Server stand-in (stubs/SqlServer) builds a new database from this script; on a real server run it
-- in an empty database with the Chinese_PRC_CI_AS collation. Column order matters: the program reads
-- "select *" rows by position and inserts into some tables without a column list. No rows are seeded: with
-- no operator in caozuoyuan the program logs in with its built-in administrator.

-- Operators (用户管理) and the login view (登录): 账号/密码 are the operator's gonghao/mima.
CREATE TABLE dbo.caozuoyuan (
    gonghao    varchar(20) NOT NULL,
    xingming   varchar(50),
    mima       varchar(50),
    leixing    varchar(50),
    guanliyuan bit,
    quanxian   varchar(max)
);
GO
CREATE VIEW dbo.A登陆 AS SELECT gonghao AS 账号, mima AS 密码, xingming AS 姓名 FROM dbo.caozuoyuan;
GO

-- Local records imported from the branch's Excel exports.
CREATE TABLE dbo.揽收记录表 (
    序号 int IDENTITY(1,1) NOT NULL,
    到入日期 datetime,
    揽收日期 datetime,
    单号 varchar(50),
    时效 varchar(50),
    重量 decimal(18,2),
    目的网点代码 varchar(50),
    目的网点名称 varchar(100),
    业务员工号 varchar(50),
    业务员姓名 varchar(50),
    客户编码 varchar(50),
    操作员工号 varchar(50),
    操作员姓名 varchar(50)
);

CREATE TABLE dbo.派件记录 (
    序号 int IDENTITY(1,1) NOT NULL,
    导入日期 datetime,
    派件日期 datetime,
    单号 varchar(50),
    重量 decimal(18,2),
    业务员工号 varchar(50),
    业务员姓名 varchar(50),
    联系电话 varchar(50),
    派件设备 varchar(50),
    操作员工号 varchar(50),
    操作员姓名 varchar(50)
);

CREATE TABLE dbo.签收记录表 (
    序号 int IDENTITY(1,1) NOT NULL,
    到仓日期 datetime,
    出发日期 datetime,
    订单号 varchar(50),
    业务员工号 varchar(50),
    业务员姓名 varchar(50),
    操作员工号 varchar(50),
    操作员姓名 varchar(50)
);

CREATE TABLE dbo.下车记录 (
    序号 int IDENTITY(1,1) NOT NULL,
    到达日期 datetime,
    下车日期 datetime,
    单号 varchar(50),
    时效 varchar(50),
    重量 decimal(18,2),
    上一网点代码 varchar(50),
    下一网点代码 varchar(50),
    车签号 varchar(50),
    操作员工号 varchar(50),
    操作员姓名 varchar(50)
);

CREATE TABLE dbo.收公路单记录 (
    序号 int IDENTITY(1,1) NOT NULL,
    到达日期 datetime,
    揽收日期 datetime,
    单号 varchar(50),
    省份 varchar(50),
    重量 decimal(18,2),
    金额 decimal(18,2),
    客户名称 varchar(100),
    类型 varchar(50),
    待收金额 decimal(18,2),
    到付金额 decimal(18,2),
    业务员工号 varchar(50),
    业务员姓名 varchar(50),
    备注 varchar(200)
);

CREATE TABLE dbo.下车未签收记录表 (
    序号 int IDENTITY(1,1) NOT NULL,
    单号 varchar(50),
    创建时间 datetime
);

CREATE TABLE dbo.下车未签收记录表导入 (
    序号 int IDENTITY(1,1) NOT NULL,
    单号 varchar(50),
    创建时间 datetime
);

-- Cash-on-delivery / freight-collect records.
CREATE TABLE dbo.DAISHOUDAOFUSHOU (
    XuHao int IDENTITY(1,1) NOT NULL,
    DaoRuRiQi datetime,
    LanShouRiQi datetime,
    DanHao varchar(50),
    ZhongLiang decimal(18,2),
    DaoFuJinE decimal(18,2),
    DaiShouJinE decimal(18,2),
    XiTongDaoFuJinE decimal(18,2),
    XiTongDaiShouJinE decimal(18,2),
    MuDeWangDianDaiMa varchar(50),
    MuDeWangDianMingCheng varchar(100),
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50),
    KeHuBianMa varchar(50),
    CaoZuoYuanGongHao varchar(50),
    CaoZuoYuanXingMing varchar(50),
    DaoRuRiQi_Trim AS CAST(DaoRuRiQi AS date)
);

CREATE TABLE dbo.DaiShouDaoFuDaoJianJiLu (
    XuHao int IDENTITY(1,1) NOT NULL,
    DaoRuRiQi datetime,
    XiaCheRiQi datetime,
    PaiJianRiQi datetime NULL,
    DanHao varchar(50),
    ZhongLiang decimal(18,2),
    DaoFuJinE decimal(18,2),
    DaiShouJinE decimal(18,2),
    XiTongDaoFuJinE decimal(18,2),
    XiTongDaiShouJinE decimal(18,2),
    LeiXing varchar(20),
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50),
    CaoZuoYuanGongHao varchar(50),
    CaoZuoYuanXingMing varchar(50)
);

CREATE TABLE dbo.DaiShouDaoFuJiaoDanJiLu (
    XuHao int IDENTITY(1,1) NOT NULL,
    导入日期 datetime,
    交单日期 datetime NULL,
    单号 varchar(50),
    代收金额 decimal(18,2),
    代付金额 decimal(18,2),
    业务员工号 varchar(50),
    业务员姓名 varchar(50)
);
GO

-- System bills (系统账单导入).
CREATE TABLE dbo.zhongzhuanfeizhangdan (
    序号 int IDENTITY(1,1) NOT NULL,
    导入日期 datetime,
    揽收日期 datetime,
    账单生成日期 datetime,
    单号 varchar(50),
    中心重量 decimal(18,2),
    揽收重量 decimal(18,2),
    中转费 decimal(18,2),
    附加费 decimal(18,2),
    操作费 decimal(18,2),
    新疆仲费 decimal(18,2),
    其他费用 decimal(18,2),
    运作费 decimal(18,2),
    总金额 decimal(18,2),
    目的网点代码 varchar(50),
    目的网点名称 varchar(100),
    收发类型 varchar(20),
    时效 varchar(50),
    业务员工号 varchar(50),
    业务员姓名 varchar(50)
);

CREATE TABLE dbo.文本_操作费账单 (
    序号 int IDENTITY(1,1) NOT NULL,
    DaoRuRiQi datetime,
    ZhangDanShengChengRiQi datetime,
    QianShouSaoMiaoRiQi datetime,
    DanHao varchar(50),
    JinE decimal(18,2),
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50),
    QianShouWangDianDaiMa varchar(50),
    QianShouWangDianMingCheng varchar(100)
);

CREATE TABLE dbo.排件飞信单 (
    序号 int IDENTITY(1,1) NOT NULL,
    导入日期 datetime,
    账单生成日期 datetime,
    签收扫描日期 datetime,
    单号 varchar(50),
    派送费 decimal(18,2),
    始发网点代码 varchar(50),
    始发网点名称 varchar(100),
    业务员工号 varchar(50),
    业务员姓名 varchar(50)
);

CREATE TABLE dbo.特殊派费通道迪士尼账单 (
    序号 int IDENTITY(1,1) NOT NULL,
    导入日期 datetime,
    账单生成日期 datetime,
    账单单号 varchar(50),
    件数 decimal(18,2),
    金额 decimal(18,2),
    业务员工号 varchar(50),
    业务员姓名 varchar(50),
    派送网点代码 varchar(50),
    派送网点名称 varchar(100)
);

CREATE TABLE dbo.特殊派费通道迪士尼账单_导入表 (
    序号 int IDENTITY(1,1) NOT NULL,
    导入日期 datetime,
    账单生成日期 datetime,
    账单单号 varchar(50),
    件数 decimal(18,2),
    金额 decimal(18,2),
    业务员工号 varchar(50),
    业务员姓名 varchar(50),
    派送网点代码 varchar(50),
    派送网点名称 varchar(100)
);

CREATE TABLE dbo.T_PaiJianDaiShouZhangDan (
    XuHao int IDENTITY(1,1) NOT NULL,
    DaoRuRiQi datetime,
    ZhangDanShengChengRiQi datetime,
    QianShouSaoMiaoRiQi datetime,
    DanHao nvarchar(50),
    DaiShouJinE money,
    ZhiFuLeiXing varchar(50),
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50)
);

CREATE TABLE dbo.PaiJianDaoFuZhangDan (
    XuHao int IDENTITY(1,1) NOT NULL,
    DaoRuRiQi datetime,
    ZhangDanShengChengRiQi datetime,
    QianShouSaoMiaoRiQi datetime,
    DanHao nvarchar(50),
    DaoFuJinE money,
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50)
);

CREATE TABLE dbo.FaJianDaoFuZhangDan (
    序号 int IDENTITY(1,1) NOT NULL,
    到付入账日期 datetime,
    转账生成日期 datetime,
    到齐签收扫描日期 datetime,
    单号 varchar(50),
    到付金额 decimal(18,2),
    业务员工号 varchar(50),
    业务员姓名 varchar(50),
    到付表明到齐签收 varchar(10) NULL
);

CREATE TABLE dbo.FaJianDaiShouZhangDan (
    序号 int IDENTITY(1,1) NOT NULL,
    DaoRuRiQi datetime,
    ZhangDanShengChengRiQi datetime,
    QianShouSaoMiaoRiQi datetime,
    DanHao varchar(50),
    DaiShouJinE decimal(18,2),
    KeHuDaiMa varchar(50),
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50)
);

CREATE TABLE dbo.PaiJianDaiShouDaoFuZhangDan (
    序号 int IDENTITY(1,1) NOT NULL,
    到付入账日期 datetime,
    转账生成日期 datetime,
    到齐签收扫描日期 datetime,
    单号 varchar(50),
    带收金额 decimal(18,2),
    到付金额 decimal(18,2),
    业务员工号 varchar(50),
    业务员姓名 varchar(50)
);

-- Salespeople and drivers the queries join (nothing in the program writes them).
CREATE TABLE dbo.YeWuYuan (
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50)
);

CREATE TABLE dbo.YongHu_Info (
    GongHao varchar(50),
    XingMing varchar(50)
);

CREATE TABLE dbo.SiJi_Info (
    GongHao varchar(50),
    XingMing varchar(50),
    ZhuangTai int
);

CREATE TABLE dbo.ShouGong (
    BianHao varchar(50),
    TiaoMaHao varchar(50),
    HuoWuMingChen varchar(100),
    ShuLiang int,
    RiQi datetime,
    ShouHuoRen varchar(50),
    ShouHuoRenDianHua varchar(50),
    ShouGongGuiDian varchar(50),
    SiJiGongHao varchar(50),
    ZhuangTai int
);

-- Problem waybills and tracking.
CREATE TABLE dbo.FaChuDaoFuDanGenZong (
    XuHao int IDENTITY(1,1) NOT NULL,
    ChuLiRiQi datetime,
    LanShouRiQi datetime,
    DanHao varchar(50),
    DaoFuJinE decimal(18,2),
    DaiShouJinE decimal(18,2),
    ZhuangTai varchar(20),
    BeiZhu varchar(200),
    YeWuYuanGongHao varchar(50),
    YeWuYuanXingMing varchar(50),
    CaoZuoRiQi datetime DEFAULT GETDATE()
);

CREATE TABLE dbo.发件代收到付 (
    物流公司 varchar(100),
    单号 varchar(50),
    托运部 varchar(100),
    托运人名字 varchar(50),
    托运人电话 varchar(50),
    托运人手机 varchar(50),
    收货人名字 varchar(50),
    收货人手机 varchar(50),
    收货人电话 varchar(50),
    品名 varchar(100),
    件数 varchar(20),
    收货部门 varchar(100),
    运行下的路线名字 varchar(100),
    首项费用 varchar(20),
    出发日期 datetime,
    出发时间 varchar(20),
    到达日期 varchar(20),
    到达时间 varchar(20),
    所到部门 varchar(100),
    到货部门 varchar(100),
    司机 varchar(50),
    状态 varchar(20),
    表单状态 varchar(20),
    KEY_INDEX int IDENTITY(1,1) NOT NULL,
    Form_ID varchar(50),
    issign varchar(10)
);

CREATE TABLE dbo.fba_cash (
    dTime datetime,
    daofuDetail varchar(200),
    门店 varchar(100),
    业务员 varchar(50),
    yewuyuan varchar(50),
    money decimal(18,2),
    daishou decimal(18,2),
    km varchar(50),
    jiaoDanMark varchar(10),
    lingquMark varchar(10)
);

CREATE TABLE dbo.DaoFucash (
    daofudate datetime,
    daofuDetail varchar(200),
    store varchar(100),
    yewuyuan varchar(50),
    业务员 varchar(50),
    money decimal(18,2),
    daishou decimal(18,2),
    km varchar(50),
    jiaoDanMark varchar(10),
    lingquMark varchar(10)
);

CREATE TABLE dbo.fba_yunfei (
    dTime datetime,
    businessNumber varchar(50),
    yewuyuan varchar(50),
    goodsname varchar(100),
    dest varchar(200),
    receive varchar(50),
    phone varchar(50),
    jiaoDanMark varchar(10)
);

CREATE TABLE dbo.Yunfeicash (
    yundate datetime,
    businessNumber varchar(50),
    yewuyuan varchar(50),
    goodsname varchar(100),
    dest varchar(200),
    receive varchar(50),
    phone varchar(50),
    jiaoDanMark varchar(10)
);

CREATE TABLE dbo.刀辅代收未交下车纪录 (
    流水号 int IDENTITY(1,1) NOT NULL,
    日期 datetime,
    代收日期 datetime,
    姓名 varchar(50),
    单号 varchar(50),
    拼车类型 varchar(50),
    看单 varchar(50),
    乘车人姓名 varchar(50),
    乘车人电话 varchar(50),
    乘车人城市 varchar(50),
    接人 varchar(50),
    实收订单金额 decimal(18,2),
    状态 varchar(20),
    到辅公司付单号 varchar(50),
    到辅公司付状态收入 decimal(18,2),
    代收劳务费 decimal(18,2),
    到付金额_给渠道 decimal(18,2),
    接单员 varchar(50),
    派单员 varchar(50),
    到辅公司付金额类型 varchar(50),
    班次时间 varchar(50),
    到达时间 varchar(50),
    接站城市 varchar(50),
    送站城市 varchar(50),
    上车地点 varchar(100),
    行程备注 varchar(200),
    预计点到时间 varchar(50)
);
GO

-- Daily statistics (每日/每月 分析): pickups and unloadings by time, with their weight.
CREATE VIEW dbo.MeiRiLanShouFenXi AS SELECT 揽收日期 AS shijian, 重量 AS zhongliang FROM dbo.揽收记录表;
GO
CREATE VIEW dbo.MeiRiJinGanFenXi AS SELECT 下车日期 AS shijian, 重量 AS zhongliang FROM dbo.下车记录;
GO
