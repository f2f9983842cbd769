-- Test data of the report tests (RepTests.vb): branches R01/R02, all on 2031-03-10, so that no
-- other area's rows fall into the reports' date range.

insert into Area_Infor (Area_No, Area_Name, Area_Val) values ('RA1', '报表区', 10);
insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values ('所属级别', 'R一级', '10');
insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values ('所属级别', 'R二级', '20');
insert into Chain_Infor (Chain_No, Chain_Name, Chain_Type, Area_No) values ('R01', '报表一店', 'R一级', 'RA1');
insert into Chain_Infor (Chain_No, Chain_Name, Chain_Type, Area_No) values ('R02', '报表二店', 'R二级', 'RA1');

insert into VIP_Type (Type_Name, SubRateA, SubDayValA, SubTimeValA, SubRateVA, SubRateB, SubDayValB) values ('R金卡', 10, 5, 2, 1, 5, 3);
insert into VIP_Type (Type_Name, SubRateA) values ('R银卡', 10);
insert into Commiss_Type (Chain_No, Chain_Name, Type_Name, CardVal, SitedVal) values ('R01', '报表一店', 'R金卡', 20, 5);
insert into Commiss_Type (Chain_No, Chain_Name, Type_Name, CardVal, SitedVal) values ('R01', '报表一店', 'R银卡', 10, 3);
insert into Commiss_Type (Chain_No, Chain_Name, Type_Name, CardVal, SitedVal) values ('R02', '报表二店', 'R金卡', 30, 6);

insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, Chain_No, VIP_SaleMan, RegisterTime) values
    ('RV001', '报表甲', 'R金卡', 'R01', 'R张三', '2031-03-10 09:00'),
    ('RV002', '报表乙', 'R金卡', 'R01', 'R张三', '2031-03-10 09:00'),
    ('RV003', '报表丙', 'R银卡', 'R01', 'R李四', '2031-03-10 09:00'),
    ('RV004', '报表丁', 'R金卡', 'R02', 'R张三', '2031-03-10 09:00');
insert into VIP_Item (Sub_No, Sub_Name, VIP_No, Chain_No, RegisterTime) values
    ('RS001', '报表甲', 'RV001', 'R01', '2031-03-10 10:00'),
    ('RS002', '报表乙', 'RV002', 'R01', '2031-03-10 10:00'),
    ('RS003', '报表丙', 'RV003', 'R01', '2031-03-10 10:00'),
    ('RS004', '报表丁', 'RV004', 'R02', '2031-03-10 10:00');

-- Spending and top-ups
insert into VIP_Consume_List (Chain_No, VIP_No, Sub_No, Trade_Date, Score_Item, Score_Val, Score_Cash, Score_Other, Integ_Val, LiftSum_Val, PayFor_Val, PayFree_Val, PayMent_Type, User_Name) values
    ('R01', 'RV001', 'RS001', '2031-03-10 11:00', '消费', 100, 0, 0, 10, 1000, 0, 0, '', 'admin'),
    ('R02', 'RV001', 'RS001', '2031-03-10 12:00', '消费', 50, 20, 0, 5, 950, 0, 0, '', 'admin'),
    ('R02', 'RV002', 'RS002', '2031-03-10 12:00', '消费', 300, 0, 0, 30, 200, 0, 0, '', 'admin'),
    ('R01', 'RV004', 'RS004', '2031-03-10 12:00', '消费', 80, 0, 0, 0, 2220, 0, 0, '', 'admin'),
    ('R01', 'RV001', 'RS001', '2031-03-10 13:00', '账户充值', 0, 0, 0, 0, 2050, 1000, 100, '现金', 'admin'),
    ('R01', 'RV002', 'RS002', '2031-03-10 13:00', '账户充值', 0, 0, 0, 0, 700, 500, 0, '支票', 'admin'),
    ('R02', 'RV004', 'RS004', '2031-03-10 13:00', '账户充值', 0, 0, 0, 0, 2300, 2000, 300, '现金', 'admin');

-- Stays (a 临时帐 row is no stay)
insert into TR_RepHotelDayList (Chain_No, Room_No, Vip_SubNo, HotelDate, BListNo) values
    ('R01', '101', 'RS001', '2031-03-10 00:00', 1),
    ('R01', '102', 'RS002', '2031-03-10 00:00', 2),
    ('R01', '103', 'RS003', '2031-03-10 00:00', 3),
    ('R02', '201', 'RS001', '2031-03-10 00:00', 4),
    ('R02', '202', 'RS004', '2031-03-10 00:00', 5),
    ('R01', '临时帐', 'RS001', '2031-03-10 00:00', 6);

-- Deleted account entries and received messages
insert into QUAVOTIX_Delete_Balance (Chain_No, Trade_Time, Order_No, Room_No, Score_Name, Score_Value, Money_Value, Score_Date, User_Name, Del_Cause) values
    ('R01', '2031-03-10 14:00', 'RD1', '101', '房费', 200, 0, '2031-03-10 08:00', 'admin', '录错'),
    ('R01', '2031-03-10 15:00', 'RD2', '102', '现金', 0, 150, '2031-03-10 08:30', 'admin', '重复'),
    ('R02', '2031-03-10 15:00', 'RD3', '201', '房费', 99, 0, '2031-03-10 09:00', 'admin', '录错');
insert into Web_SMS_Recev (RecevTime, Chain_No, SMS_TelNo, SMS_Text, VIP_SubNo, VIP_SubName) values
    ('2031-03-10 16:00', 'R01', '13900000001', '退订', 'RS001', '报表甲'),
    ('2031-03-10 16:30', 'R01', '13900000002', '收到,谢谢', 'RS002', '报表乙'),
    ('2031-03-10 17:00', 'R02', '13900000004', '预订明天', 'RS004', '报表丁');

-- Points redeemed (Dowith_Type 1), sub-hotels, sent messages, invoices, a salesperson
insert into VIP_Integral_List (Chain_No, VIP_No, Sub_No, Trade_Date, User_Name, Old_Value, New_Value, Dowith_Value, Dowith_Type, Dowith_Item, Dowith_Remarks) values
    ('R01', 'RV001', 'RS001', '2031-03-10 18:00', 'admin', 100, 80, -20, 1, 'R毛巾', '一条'),
    ('R01', 'RV001', 'RS001', '2031-03-10 18:30', 'admin', 80, 50, -30, 1, 'R水杯', ''),
    ('R02', 'RV002', 'RS002', '2031-03-10 18:00', 'admin', 60, 50, -10, 1, 'R毛巾', '');
insert into Chain_OfList (OfChainNo, OfChainName, Chain_No) values ('RO1', '报表附属一', 'R01'), ('RO2', '报表附属二', 'R01'), ('RO3', '报表附属三', 'R02');
insert into Web_SMS_Item (TradeTime, Chain_No, SMS_State, SMS_TelNo, SMS_Text, SMS_TextLen, SMS_Count, VIP_SubNo, VIP_SubName) values
    ('2031-03-10 19:00', 'R01', 1, '13900000001', '充值成功', 4, 1, 'RS001', '报表甲'),
    ('2031-03-10 19:10', 'R01', 0, '13900000002', '生日快乐', 4, 2, 'RS002', '报表乙'),
    ('2031-03-10 19:20', 'R02', 1, '13900000004', '欢迎光临', 4, 1, 'RS004', '报表丁');
insert into VIP_Invoice_List (TradeTime, TradeMan, Chain_No, VIP_No, Inv_Name, Inv_No, Inv_Val) values
    ('2031-03-10 20:00', 'admin', 'R01', 'RV001', 'R甲公司', 'RI001', 300),
    ('2031-03-10 20:10', 'admin', 'R01', 'RV002', 'R乙公司', 'RI002', 200),
    ('2031-03-10 20:20', 'admin', 'R02', 'RV004', 'R丁公司', 'RI003', 100);
insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values ('销售员', 'R张三', 'R01'), ('销售员', 'R李四', 'R01');

-- Referrals (member distribution, 2031-04-15): RS005 and RS006 were referred by RS001, RS007 by RS005
-- (an 已退房 row of RS005 is no stay)
insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, Chain_No, RegisterTime) values
    ('RV005', '报表戊', 'R银卡', 'R01', '2031-02-01'), ('RV006', '报表己', 'R银卡', 'R01', '2031-02-01'),
    ('RV007', '报表庚', 'R银卡', 'R01', '2031-02-01');
insert into VIP_Item (Sub_No, Sub_Name, VIP_No, Chain_No, ParentSubNo, RegisterTime) values
    ('RS005', '报表戊', 'RV005', 'R01', 'RS001', '2031-02-01'), ('RS006', '报表己', 'RV006', 'R01', 'RS001', '2031-02-01'),
    ('RS007', '报表庚', 'RV007', 'R01', 'RS005', '2031-02-01');
insert into TR_RepHotelDayList (Chain_No, Room_No, Vip_SubNo, HotelDate, BListNo) values
    ('R01', '301', 'RS005', '2031-04-15', 11), ('R01', '302', 'RS006', '2031-04-15', 12), ('R01', '303', 'RS007', '2031-04-15', 13),
    ('R01', '已退房', 'RS005', '2031-04-15', 14);
insert into QUAVOTIX_HotelDaySitedReport (HotelDate, Chain_No, Room_No, SitedType, TJ_RoomScore) values
    ('2031-04-15', 'R01', '301', '日租', 300), ('2031-04-15', 'R01', '302', '钟点房', 200), ('2031-04-15', 'R01', '303', '日租', 100);
insert into VIP_Consume_List (Chain_No, VIP_No, Sub_No, Trade_Date, Score_Item, Score_Val) values
    ('R01', 'RV005', 'RS005', '2031-04-15 12:00', '消费', 200);
