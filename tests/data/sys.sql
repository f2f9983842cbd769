-- Test data of the system and maintenance tests (SysTests.vb): users S81-S84 of a group of branch
-- 001 without rights, log rows of 2032-07-01/02, branches SY1/SY3/SY5, areas SYA1/SYA3 and the
-- province, region, city and level choices of the area and branch dialogs.
insert into User_Group (Group_No, Group_Name, Chain_No) values (81, 'SY测试组', '001');
insert into User_QuanXian (Use_No, Use_Name, Group_No, User_Password) values
    ('S81', 'SY改密', 81, ''),
    ('S83', 'SY甲', 81, ''),
    ('S84', 'SY乙', 81, '');

insert into Used_Record (User_Name, Start_Time, End_Time, WorkStateIp, WorkStateName, Remarks, Chain_No) values
    ('SY甲', '2032-07-01 09:00', '2032-07-01 09:00', '10.0.0.1', 'SY前台', 'S83:登录系统..', 'SY1'),
    ('SY甲', '2032-07-01 09:30', '2032-07-01 09:30', '10.0.0.1', 'SY前台', 'S83:删除会员类型:SY银卡', 'SY1'),
    ('SY乙', '2032-07-01 10:00', '2032-07-01 10:00', '10.0.0.2', 'SY后台', 'S84:删除会员类型:SY铜卡', 'SY1'),
    ('SY甲', '2032-07-01 11:00', '2032-07-01 11:00', '10.0.0.1', 'SY前台', 'S83:登录系统..', '001'),
    ('SY甲', '2032-07-02 09:00', '2032-07-02 09:00', '10.0.0.1', 'SY前台', 'S83:删除会员类型:SY金卡', 'SY1');

insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values
    ('省份', 'SY浙江', ''), ('地区', 'SY华东', ''), ('城市', 'SY杭州', ''), ('城市', 'SY宁波', ''),
    ('所属级别', 'SY三星', '5');
insert into Area_Infor (Area_No, Area_Name, Area_SF, Item_Value, Area_Val) values
    ('SYA1', 'SY杭州区', 'SY浙江', 'SY三星', 3),
    ('SYA3', 'SY待删区', '', '', 0);
insert into Chain_Infor (Chain_No, Chain_Name, Chain_Type, Type_Name, Area_No) values
    ('SY1', 'SY一店', '', '', ''),
    ('SY3', 'SY待删店', '', '', ''),
    ('SY5', 'SY五店', 'SY三星', '', 'SYA5');

-- Cards of SY5 (area SYA5 is made in a test) and of SY2 (the branch is made in a test), with the
-- card commission of their member type.
insert into VIP_Type (Type_Name) values ('SY金卡');
insert into Commiss_Type (Chain_No, Chain_Name, Type_Name, CardVal, SitedVal) values ('SY5', 'SY五店', 'SY金卡', 20, 0);
insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, Chain_No, RegisterTime) values
    ('SYV1', 'SY会员一', 'SY金卡', 'SY5', '2032-06-01 09:00'),
    ('SYV2', 'SY会员二', 'SY金卡', 'SY5', '2032-06-01 09:00'),
    ('SYV3', 'SY会员三', 'SY金卡', 'SY2', '2032-06-02 09:00');
insert into VIP_Item (Sub_No, Sub_Name, VIP_No, Chain_No, RegisterTime) values
    ('SYS1', 'SY会员一', 'SYV1', 'SY5', '2032-06-01 10:00'),
    ('SYS2', 'SY会员二', 'SYV2', 'SY5', '2032-06-01 10:00'),
    ('SYS3', 'SY会员三', 'SYV3', 'SY2', '2032-06-02 10:00');
