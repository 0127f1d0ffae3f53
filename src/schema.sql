-- The tables and columns that fmAP611's SQL reads.
Create Table MenuType (TypeNo integer Primary Key, TypeName varchar(40));
Create Table xxCode (CodeType varchar(20), Code varchar(10), Dscp varchar(40), Primary Key (CodeType, Code));
Create Table PO_H (OrderNo varchar(20) Primary Key, ShipTerm varchar(10), Status varchar(10));
-- ShipTime is 'HH:MM' text.
Create Table PO_I (OrderNo varchar(20), TypeNo integer, TypeName varchar(40), ItemName varchar(60),
                   Qty integer, Amt numeric(12, 2), ShipDate date, ShipTime varchar(5));
Create Table OrderI (TypeNo integer, ItemName varchar(60), PriceType varchar(10), PriceCap varchar(20),
                     Qty integer, Amt numeric(12, 2), FileDate timestamp);
