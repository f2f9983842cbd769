-- 集团查询 tests: two branches of their own (G01 transfers, G02 has stopped), their hotel PMS
-- figures for the business day 2024-03-15, rooms and prices, member bookings, fund applications
-- and the approvers of the four levels (groups of branch 001, users without password).
insert into Chain_Infor (Chain_No, Chain_Name, Web_Enabled, Web_State, Web_Date, HotelDate) values
    ('G01', '集团一店', 1, 2, '2024-03-15 08:00', '2024-03-15'),
    ('G02', '集团二店', 1, 1, '2024-03-14 23:00', '2024-03-14');

-- Night-audit figures: guests by source (1), average rate over rooms (5), occupancy (15),
-- room revenue (2), total revenue (3), hourly/free/own-use/out-of-order rooms (51-54).
insert into QUAVOTIX_QUAVOTIX_HotelDayReport (Chain_No, HotelDay, TempID, TempName, TempDayVal,
       TempMonthVal, TempYearVal, TempLastYVal, OtherDayVal, OtherMonthVal, OtherYearVal, OtherLastYVal) values
    ('G01', '2024-03-15', 1, '散客', 3, 40, 90, 20, 0, 0, 0, 0),
    ('G01', '2024-03-15', 1, '会员', 1, 20, 50, 20, 0, 0, 0, 0),
    ('G01', '2024-03-15', 5, '散客房价', 200, 190, 185, 180, 2, 30, 70, 15),
    ('G01', '2024-03-15', 5, '会员房价', 150, 160, 165, 170, 2, 10, 20, 5),
    ('G01', '2024-03-15', 15, '出租率', 80, 70, 60, 50, 4, 60, 140, 30),
    ('G01', '2024-03-15', 2, '房费', 700, 0, 0, 0, 0, 0, 0, 0),
    ('G01', '2024-03-15', 3, '营业收入', 900, 0, 0, 0, 0, 0, 0, 0),
    ('G01', '2024-03-15', 51, '钟点房', 1, 0, 0, 0, 0, 0, 0, 0),
    ('G02', '2024-03-15', 1, '散客', 1, 30, 60, 0, 0, 0, 0, 0),
    ('G02', '2024-03-15', 5, '散客房价', 160, 160, 160, 0, 1, 30, 60, 0),
    ('G02', '2024-03-15', 2, '房费', 160, 0, 0, 0, 0, 0, 0, 0),
    ('G02', '2024-03-15', 3, '营业收入', 200, 0, 0, 0, 0, 0, 0, 0);

insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, Chain_No) values ('GV01', '集团会员甲', '集团卡', 'G01');
insert into VIP_Item (Sub_No, Sub_Name, VIP_No, Sub_TelNo, Sub_IDType, Sub_IDNo, Sub_Sex, Chain_No) values
    ('GS0101', '集团会员甲', 'GV01', '13900000001', '身份证', '110101199001010011', '男', 'G01');
insert into VIP_Consume_List (Chain_No, VIP_No, Sub_No, User_Name, Trade_Date, Score_Item, PayMent_Type,
       PayFor_Val, PayFree_Val) values
    ('G01', 'GV01', 'GS0101', 'admin', '2024-03-15 10:00', '账户充值', '现金', 500, 50),
    ('G01', 'GV01', 'GS0101', 'admin', '2024-03-15 11:00', '账户充值', '刷卡', 300, 0);

-- Rooms: G01 has four standard rooms and one deluxe, G02 two standard rooms; the member card's type books standard at 150.
insert into QUAVOTIX_Room_Type (Chain_No, Type_Name, Room_Price, Normal_Price, TypeCode) values
    ('G01', '标准间', 180, 200, 'BZ'), ('G01', '豪华间', 280, 300, 'HH'), ('G02', '标准间', 160, 180, 'BZ');
insert into QUAVOTIX_Room_Inform (Chain_No, Room_No, Room_Floor, Type_Name, State_No, State_Name,
       Room_Name, Build_Name, Floor_No, VIP_CanAllDay) values
    ('G01', '8101', '8', '标准间', 0, '空净房', '8101', 'A', 1, 1),
    ('G01', '8102', '8', '标准间', 1, '在住房', '8102', 'A', 2, 1),
    ('G01', '8103', '8', '标准间', 5, '维修房', '8103', 'A', 3, 1),
    ('G01', '8104', '8', '标准间', 0, '空净房', '8104', 'A', 4, 1),
    ('G01', '8201', '8', '豪华间', 3, '预订房', '8201', 'A', 5, 1),
    ('G02', '9101', '9', '标准间', 1, '在住房', '9101', 'B', 1, 1),
    ('G02', '9102', '9', '标准间', 0, '空净房', '9102', 'B', 2, 1);
insert into VIP_Type_List (Type_Name, Modul_Name, Modul_Price, Chain_No) values ('集团卡', '标准间', 150, 'G01');
insert into QUAVOTIX_Room_Price_Case (Chain_No, Type_Name, WeekDay, Case_Day, Case_Price, Enabled, DoFlag, CaseFlag, Remarks) values
    ('G01', '标准间', 7, null, 220, 1, 0, 1, '周末价'),
    ('G01', '标准间', 0, '2024-10-01', 260, 1, 1, 0, '国庆价'),
    ('G01', '豪华间', 1, null, 300, 0, 0, 0, '周日价');

-- Stay accounts of the business day: two rented rooms, a checked-out and a temporary account.
insert into QUAVOTIX_HotelDaySitedReport (HotelDate, Chain_No, Room_No, Order_No, OrderList,
       SelectRoomTime, SitedType, Room_Price, TJ_RoomScore, TJ_TelScore, TJ_SPScore, TJ_Totle) values
    ('2024-03-15', 'G01', '8102', 'K0001', 1, '2024-03-15 14:00', '散客', 180, 180, 5, 10, 195),
    ('2024-03-15', 'G01', '8201', 'K0002', 2, '2024-03-15 15:00', '钟点', 280, 120, 0, 0, 120),
    ('2024-03-15', 'G01', '已退房', 'K0003', 3, '2024-03-14 13:00', '散客', 180, 180, 0, 0, 180),
    ('2024-03-15', 'G02', '9101', 'K9001', 1, '2024-03-15 16:00', '散客', 160, 160, 0, 0, 160);

insert into QUAVOTIX_PayUp_List (Chain_No, Trade_Time, Start_Time, End_Time, FreqName1, User_Name,
       InTo_Cash, PayUp_Cash, PayUp_Credit, PayUp_VIP, PayUp_Sum, Remarks) values
    ('G01', '2024-03-15 08:00', '2024-03-14 20:00', '2024-03-15 08:00', '夜班', '前台甲', 500, 1200, 300, 100, 1600, '交班'),
    ('G01', '2024-03-15 16:00', '2024-03-15 08:00', '2024-03-15 16:00', '早班', '前台乙', 500, 800, 0, 200, 1000, ''),
    ('G02', '2024-03-15 08:00', '2024-03-14 20:00', '2024-03-15 08:00', '夜班', '前台丙', 300, 600, 0, 0, 600, '');

insert into QUAVOTIX_Strike_Balance (Chain_No, Trade_Time, Order_No, Room_No, Score_Name, Score_Value,
       Money_Value, Score_Date, Strike_Value, Money_Strike, User_Name, Strike_Cause) values
    ('G01', '2024-03-15 12:00', 'K0001', '8102', '电话费', 5, 0, '2024-03-15 09:00', -5, 0, '前台甲', '误入账'),
    ('G02', '2024-03-15 12:30', 'K9001', '9101', '房费', 160, 0, '2024-03-15 09:00', -160, 0, '前台丙', '重复');

insert into QUAVOTIX_Room_Price_ChangedList (Chain_No, Order_No, Room_No, Trade_Time, Old_Price, New_Price, User_Name, Remarks) values
    ('G01', 'K0001', '8102', '2024-03-15 14:10', 180, 150, '前台甲', '会员价'),
    ('G01', 'K0002', '8201', '2024-03-15 15:10', 280, 320, '前台乙', '加床'),
    ('G02', 'K9001', '9101', '2024-03-15 16:10', 160, 140, '前台丙', '');

insert into QUAVOTIX_Replaced_Room_Record (Chain_No, Order_No, Custom_Name, Old_Room_No, Old_Room_Price,
       New_Room_No, New_Room_Price, Trade_Time, User_Name, Remarks) values
    ('G01', 'K0001', '王换房', '8101', 180, '8102', 180, '2024-03-15 14:05', '前台甲', '空调坏'),
    ('G01', 'K0002', '李客人', '8104', 180, '8201', 280, '2024-03-15 15:05', '前台乙', '升级'),
    ('G02', 'K9001', '赵客人', '9102', 160, '9101', 160, '2024-03-15 16:05', '前台丙', '');

-- Central bookings made on 2024-03-10: a confirmed and a refused one of G01, a cancelled one of G02.
insert into Web_Order_Inform (TradeMan, TradeType, TradeTime, CheckInType, BillState, Order_No, Send_Flag,
       CheckIn_Time, CancelTime, Stay_Days, Chain_No, Room_Type, Room_No, Room_Price, VIP_SubName, VIP_SubNo,
       VIP_SubTelNo, Remarks) values
    ('网站', 0, '2024-03-10 09:00', 0, 1, 'WB0001', 1, '2024-03-20', '2024-03-22', 2, 'G01', '豪华间', '8201', 280,
     '集团会员甲', 'GS0101', '13900000001', '集团测试成功单'),
    ('网站', 0, '2024-03-10 10:00', 0, 2, 'WB0002', 1, '2024-03-21', '2024-03-22', 1, 'G01', '标准间', '8104', 150,
     '集团会员甲', 'GS0101', '13900000001', '集团测试失败单'),
    ('网站', 0, '2024-03-10 11:00', 0, 3, 'WB0003', 1, '2024-03-20', '2024-03-21', 1, 'G02', '标准间', '9101', 160,
     '集团会员甲', 'GS0101', '13900000001', '集团测试取消单');

-- Fund applications: the item types, and one application of the head office registered by another user.
insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values ('审批项目类型', '办公用品', ''), ('审批项目类型', '维修费用', '');
insert into GT_CashCheckList (Chain_No, Chain_Name, Trade_Time, Check_Type, Check_Title, Check_Value,
       Check0_Flag, Check0_User, Check0_Text, Check0_Time) values
    ('001', '总店', localtimestamp - interval '2 day', '维修费用', '集团测试他人申请', 800, 0, '店长甲', '门锁', localtimestamp - interval '2 day');

-- Approvers: one group per approval level (men_bar152..155), bound to branch 001.
insert into User_Group (Group_No, Group_Name, Chain_No) values
    (111, '集团一级审核', '001'), (112, '集团二级审核', '001'), (113, '集团三级审核', '001'), (114, '集团四级审核', '001');
update Sys_Group_Quanxian set Use_Flag = 1
 where (Group_No, Modul_Name) in ((111, 'men_bar152'), (112, 'men_bar153'), (113, 'men_bar154'), (114, 'men_bar155'));
insert into User_QuanXian (Use_No, Use_Name, Group_No, User_Password) values
    ('G11', '集团审核一', 111, ''), ('G12', '集团审核二', 112, ''), ('G13', '集团审核三', 113, ''), ('G14', '集团审核四', 114, '');
