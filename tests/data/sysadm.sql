-- System administration and WeChat mall tests: a branch SA1 for a group's
-- extra branches; in branch 001 a group that may only manage rights (user SA01) and one that may
-- only see the member menu (user SA02), both with empty passwords; two SMS records to clear;
-- WeChat mall sales of 2020-05-01 and one of the day after.
insert into Chain_Infor (Chain_No, Chain_Name) values ('SA1', '测试分店SA');
insert into User_Group (Group_No, Group_Name, Chain_No) values (71, '测试权限组', '001'), (72, '测试会员组', '001');
update Sys_Group_Quanxian set Use_Flag = 1 where Group_No = 71 and Modul_Name in ('men_bar22', 'men_bar80');
update Sys_Group_Quanxian set Use_Flag = 1 where Group_No = 72 and Modul_Name = 'men_bar2';
insert into User_QuanXian (Use_No, Use_Name, Group_No, User_Password) values
    ('SA01', '测试权限员', 71, ''),
    ('SA02', '测试会员员', 72, '');
insert into Web_SMS_Item (TradeTime, Chain_No, SMS_TelNo, SMS_Text) values
    ('2020-05-01 10:00', 'SA1', '13900000001', '测试短信一'),
    ('2020-05-01 11:00', 'SA1', '13900000002', '测试短信二');
insert into WX_Sale_List (TradeTime, VIP_SubNo, Item_No, Item_Name, Item_Unite, Item_Price, Item_Count, Item_Value) values
    ('2020-05-01 09:30', 'SA0001', 'W01', '测试早餐券', '张', 20, 2, 40),
    ('2020-05-01 18:00', 'SA0002', 'W01', '测试早餐券', '张', 20, 1, 20),
    ('2020-05-01 20:00', 'SA0002', 'W02', '测试洗衣券', '张', 15.5, 2, 31),
    ('2020-05-02 08:00', 'SA0001', 'W02', '测试洗衣券', '张', 15.5, 4, 62);
