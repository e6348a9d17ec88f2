-- A few rows to try the report on (and the tests' data): in March 2026, branch 1 goes below
-- zero on A100 and A300, branch 2 on A100 and branch 3 on A200.
insert into branch values (1,'Main Branch'),(2,'City Branch'),(3,'Port Branch');
insert into icloca values (1,'Main Store',0),(2,'Show Room',null),(3,'Old Yard',1);
insert into icitembrands values ('B01','Acme'),('B02','Zenith');
insert into icitems values ('A100','Steel Bolt','B01'),('A200','Copper Wire','B01'),
  ('A300','Paint Can "Red", 1L','B02'),('A400','Glue Tube','B02');
insert into ictran values
  (1,1,'A100','2026-02-10',5,50,1,1,0),
  (1,2,'A100','2026-03-05',3,30,1,1,null),
  (1,1,'A100','2026-03-20',10,100,-1,1,0),
  (1,1,'A100','2026-03-25',99,990,-1,1,1),
  (1,1,'A200','2026-03-02',4,40,1,1,0),
  (1,1,'A200','2026-03-10',4,40,-1,1,0),
  (1,1,'A200','2026-04-05',9,90,-1,1,0),
  (1,2,'A300','2026-03-15',2,16,-1,1,0),
  (1,1,'A400','2026-03-12',5,10,-1,1,1),
  (1,1,'A400','2026-03-13',1,2,-1,0,0),
  (2,1,'A100','2026-03-08',1,10,-1,1,0),
  (3,2,'A200','2026-03-09',7,70,-1,1,0);
