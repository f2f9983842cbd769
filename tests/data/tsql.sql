-- T-SQL translation tests: one member account of branch 001.
insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, Chain_No, VIP_LiftSum) values ('TS001', '译码测试', '', '001', 10);
