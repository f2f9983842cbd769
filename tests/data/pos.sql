-- Business-system tests (营业系统) of branch 001: the till's outlet P901 and two more, two item
-- types with four items (测试可乐 may be repriced and discounted, 测试香烟 neither, 测试矿泉水 is
-- kept in stock), member cards with 200 and 10 on their accounts, a customer, and bills: three
-- open at P901 (one on each card, one of stock goods),
-- two settled today at P902 for the reports (one paid partly by the card) and one settled by
-- card at P903 to reverse.
insert into Pos_Infor (Pos_No, Pos_Name, Chain_No, Pos_RetRate) values
    ('P901', '测试前台', '001', 5), ('P902', '测试酒吧', '001', 3), ('P903', '测试大堂', '001', 0);
insert into Item_Type (Type_Name, Chain_No) values ('测试饮料', '001'), ('测试服务', '001');
insert into Item_List (Item_No, Item_Name, Item_Spell, Item_Unite, Item_Price, Item_PriceFlg, Item_RateFlg, Type_ListNo)
select 'PT01', '测试可乐', 'CSKL', '瓶', 10, 1, 1, List_No from Item_Type where Type_Name = '测试饮料'
union all select 'PT02', '测试香烟', 'CSXY', '包', 35.5, 0, 0, List_No from Item_Type where Type_Name = '测试饮料'
union all select 'PT03', '测试洗车', 'CSXC', '次', 50, 0, 1, List_No from Item_Type where Type_Name = '测试服务';
insert into Item_List (Item_No, Item_Name, Item_Spell, Item_Unite, Item_Price, StockFlag, Item_Lave, Type_ListNo)
select 'PT04', '测试矿泉水', 'CSKQS', '瓶', 5, 1, 10, List_No from Item_Type where Type_Name = '测试饮料';
insert into VIP_Main (VIP_No, VIP_Name, Chain_No, VIP_LiftSum, VIP_UsedSum) values
    ('PV901', '测试会员', '001', 200, 100), ('PV902', '测试会员乙', '001', 10, 0);
insert into VIP_Item (Sub_No, Sub_Name, VIP_No, Chain_No) values
    ('PK901', '测试会员', 'PV901', '001'), ('PK902', '测试会员乙', 'PV902', '001');
insert into Pos_Custom_Infor (Custom_No, Custom_Name, Custom_TelNo, Custom_CarNo, VIP_No, Chain_No) values
    ('PC901', '测试客户', '13900000901', '粤B90901', 'PV901', '001');
insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values ('维护类型', '保养', '001'), ('维护类型', '保险', '001');

insert into Bill_Main (Chain_No, Bill_No, Made_Man, Made_Time, Reck_Time, Custom_Name, Custom_Count, VIP_SubNo,
       Item_Count, Item_Value, Item_RateVal, AllBillValue, Item_FactPay, PrintTemp, Bill_State, Pay_Cash, Pay_VIP,
       Reck_Man, Pos_No, Pos_Name, Custom_No, Custom_ListNo) values
    ('001', 'PT900001', 'admin', localtimestamp, localtimestamp, '测试客人', 2, 'PK901', 3, 55.5, 0, 0, 0, '', '未结', 0, 0,
     '', 'P901', '测试前台', '', 0),
    ('001', 'PT900002', 'admin', localtimestamp, localtimestamp, '', 1, '', 4, 80, 72, 0, 72, '现金:72', '已结', 72, 0,
     'admin', 'P902', '测试酒吧', '', 0),
    ('001', 'PT900003', 'admin', localtimestamp, localtimestamp, '测试客户', 1, 'PK901', 2, 71, 71, 0, 71, '现金:21 会员卡:50', '已结', 21, 50,
     'admin', 'P902', '测试酒吧', 'PC901', (select List_No from Pos_Custom_Infor where Custom_No = 'PC901')),
    ('001', 'PT900004', 'admin', localtimestamp, localtimestamp, '', 1, 'PK901', 1, 50, 45, 0, 45, '会员卡:45', '已结', 0, 45,
     'admin', 'P903', '测试大堂', '', 0),
    ('001', 'PT900005', 'admin', localtimestamp, localtimestamp, '', 1, 'PK902', 1, 35.5, 0, 0, 0, '', '未结', 0, 0,
     '', 'P901', '测试前台', '', 0),
    ('001', 'PT900006', 'admin', localtimestamp, localtimestamp, '', 1, '', 2, 10, 0, 0, 0, '', '未结', 0, 0,
     '', 'P901', '测试前台', '', 0);
insert into Bill_Item (BListNo, Trade_Date, Item_No, Item_Name, Item_Unite, Item_Price, Item_RateFlg, Item_Count, Item_Rate,
       Item_Value, Item_TypeName, StockFlag)
select b.List_No, b.Made_Time, i.Item_No, i.Item_Name, i.Item_Unite, i.Item_Price, i.Item_RateFlg, l.Cnt, l.Rate,
       i.Item_Price * l.Cnt, t.Type_Name, i.StockFlag
  from (values ('PT900001', 'PT01', 2, 100), ('PT900001', 'PT02', 1, 100),
               ('PT900002', 'PT01', 3, 90), ('PT900002', 'PT03', 1, 90),
               ('PT900003', 'PT02', 2, 100),
               ('PT900004', 'PT03', 1, 90), ('PT900005', 'PT02', 1, 100), ('PT900006', 'PT04', 2, 100)) l (Bill_No, Item_No, Cnt, Rate)
  join Bill_Main b on b.Bill_No = l.Bill_No
  join Item_List i on i.Item_No = l.Item_No
  join Item_Type t on t.List_No = i.Type_ListNo;
