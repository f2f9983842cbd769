-- 会员信息管理 / 会员生日查询 tests (MemberTests): branches M01 and M02, which the administrators'
-- group may also see, member types M金卡, M银卡 and M铜卡, two salesmen, the member state 锁卡,
-- accounts of M01 with cards of several birthdays, sexes and last visits, an account with entries
-- to delete (MA009), an old account for the bulk maintenance (MA005), and an account of M02 (MA004).
insert into Chain_Infor (Chain_No, Chain_Name) values ('M01', '会员一店'), ('M02', '会员二店');
insert into User_Group_Chain (Group_No, Chain_No) values (1, 'M01'), (1, 'M02');
insert into VIP_Type (Type_Name, Type_All) values ('M金卡', 1), ('M银卡', 1), ('M铜卡', 1);
insert into Pmbasic_Inform (Basic_Type, Item_Value) values ('销售员', 'M营销甲'), ('销售员', 'M营销乙'), ('会员状态', '锁卡');
insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, VIP_State, Chain_No, RegisterTime, VIP_IntegStart, VIP_UsedSum,
       VIP_LiftSum, VIP_IntegVal, VIP_SaleMan, VIP_TelNo) values
    ('MA001', 'M张一', 'M金卡', '在册', 'M01', '2023-01-10', '2023-01-10', 500, 200, 50, 'M营销甲', '13700000001'),
    ('MA002', 'M李二', 'M银卡', '在册', 'M01', '2023-02-10', '2023-02-10', 100, 800, 10, 'M营销乙', '13700000002'),
    ('MA003', 'M王三', 'M金卡', '锁卡', 'M01', '2023-03-10', '2023-03-10', 300, 0, 90, 'M营销甲', '13700000003'),
    ('MA004', 'M赵四', 'M银卡', '在册', 'M02', '2023-01-20', '2023-01-20', 0, 0, 0, 'M营销乙', '13700000004'),
    ('MA005', 'M钱五', 'M铜卡', '在册', 'M01', '2022-05-01', '2022-05-01', 0, 50, 0, 'M营销乙', '13700000005'),
    ('MA009', 'M删除', 'M银卡', '在册', 'M01', '2023-04-10', '2023-04-10', 60, 40, 6, 'M营销乙', '13700000009');
insert into VIP_Item (Sub_No, VIP_No, Sub_Name, Sub_Sex, Sub_Borth, Sub_TelNo, Sub_State, Chain_No, RegisterTime, LastTime, Card_Deposit) values
    ('MS001', 'MA001', 'M张一', '男', '1990-03-05', '13700000001', '在册', 'M01', '2023-01-10', '2024-01-01', 20),
    ('MS002', 'MA001', 'M张小一', '女', '1995-03-20', '13700000011', '在册', 'M01', '2023-01-11', now() - interval '5 days', 0),
    ('MS003', 'MA002', 'M李二', '女', '1960-07-09', '13700000002', '在册', 'M01', '2023-02-10', '2024-06-01', 0),
    ('MS004', 'MA003', 'M王三', '男', '2000-12-31', '13700000003', '锁卡', 'M01', '2023-03-10', null, 0),
    ('MS005', 'MA004', 'M赵四', '女', '1990-03-10', '13700000004', '在册', 'M02', '2023-01-20', null, 0),
    ('MS006', 'MA005', 'M钱五', '男', '1955-06-01', '13700000005', '在册', 'M01', '2022-05-01', null, 0),
    ('MS007', 'MA002', 'M李小二', '男', null, '13700000007', '在册', 'M01', '2023-02-11', null, 0),
    ('MS009', 'MA009', 'M删除', '男', null, '13700000009', '在册', 'M01', '2023-04-10', null, 0);
insert into VIP_Consume_List (Chain_No, VIP_No, Sub_No, User_Name, Trade_Date, Score_Item, PayMent_Type, PayFor_Val) values
    ('M01', 'MA001', 'MS001', 'admin', '2024-01-01 12:00', '账户充值', '现金', 500),
    ('M01', 'MA009', 'MS009', 'admin', '2023-05-01 12:00', '账户充值', '现金', 100),
    ('M01', 'MA009', 'MS009', 'admin', '2023-06-01 12:00', '餐费', '会员卡', 60);
insert into VIP_Integral_List (Chain_No, VIP_No, Sub_No, Trade_Date, User_Name, New_Value, Dowith_Value, Dowith_Item) values
    ('M01', 'MA009', 'MS009', '2023-06-01 12:00', 'admin', 6, 6, '消费积分');
