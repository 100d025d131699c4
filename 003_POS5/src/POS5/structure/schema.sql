-- POS5 database: every table and column the program's code names (MariaDB / MySQL).
-- Loaded into the database `pos` by scripts/db.sh and used by the tests; it holds no
-- CREATE DATABASE / USE, so it can be loaded into any database.
-- The program itself adds columns upd / skip_trigger and triggers when cloud sync is configured
-- (OnlineClass.InitializeDB), and min_price / momo / contact flags where missing (DB_Module).

-- ===================================================================================
-- A. Tables the program itself creates (definitions copied from the code's own DDL)
-- ===================================================================================

-- first user: 003_POS5/src/POS5/Activate_Multistore.vb (CREATE at line 33; also MainForm.vb, MoveOut.vb)
CREATE TABLE IF NOT EXISTS `items_qty` (
  `itemid` int(11) NOT NULL,
  `locid`  int(11) NOT NULL,
  `lqoh`   decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`locid`,`itemid`)                      -- code
) ENGINE=InnoDB;

-- first user: 003_POS5/src/POS5/Activate_Multistore.vb (CREATE at line 34; no other use)
CREATE TABLE IF NOT EXISTS `product_variant_qty` (
  `varid` int(11) NOT NULL,
  `locid` int(11) NOT NULL,
  `lqoh`  decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`locid`,`varid`)                       -- code
) ENGINE=InnoDB;

-- first user: 003_POS5/src/POS5/Activate_Multistore.vb (CREATE at line 44; also MainForm.vb, AddEmployeeLocations.vb)
CREATE TABLE IF NOT EXISTS `employee_locations` (
  `empid` int(11) NOT NULL,
  `locid` int(11) NOT NULL,
  PRIMARY KEY (`locid`,`empid`)                       -- code
) ENGINE=InnoDB;

-- first user: 003_POS5/src/POS5/OnlineClass.vb (CREATE at lines 184-191, only when online sync starts)
CREATE TABLE IF NOT EXISTS `deleted` (
  id INT AUTO_INCREMENT PRIMARY KEY,
  tablename VARCHAR(100) NOT NULL,
  keys_json TEXT NOT NULL,
  upd TINYINT(1) NOT NULL DEFAULT 1,
  skip_trigger TINYINT(1) NOT NULL DEFAULT 0,
  deleted_at TIMESTAMP DEFAULT CURRENT_TIMESTAMP
);

-- ===================================================================================
-- B. Tables the program expects to exist (columns from SQL text and name-based reads)
-- ===================================================================================

-- first user: 003_POS5/src/POS5/MainForm.vb (ReadLanguages, lines 73-90; filled from structure\lang.str)
CREATE TABLE `app_lang` (
  `id`   int(11) NOT NULL,                            -- 1 = English (Language_Editor.vb:39)
  `aabr` varchar(10) NOT NULL,                        -- 'en','ar','fr'; also used as a column alias
  `lang` varchar(50) DEFAULT NULL,                    -- display name (LoadCombo, Language_Editor.vb:13)
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (lines 88-90); written by Language_Editor.vb:91,115
CREATE TABLE `app_lang_detail` (
  `xid`    int(11) NOT NULL,                          -- phrase number (Int16 parameter)
  `langid` int(11) NOT NULL,                          -- -> app_lang.id
  `det`    varchar(255) DEFAULT NULL,                 -- text (VarChar parameter size 225)
  PRIMARY KEY (`xid`,`langid`)                        -- inferred from ON DUPLICATE KEY UPDATE det
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadInfo line 798; DBSetting(n[,v]) everywhere)
CREATE TABLE `settings` (
  `id`          int(11) NOT NULL,                     -- setting number (1,8,20,22,23,24,49,55,56 used)
  `val`         longtext,                             -- encrypted text; id 8 = Base64 logo image
  `description` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)                                  -- from ON DUPLICATE KEY UPDATE (Activate_Multistore.vb:56)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadData line 701); Item_pricing.vb, sitem.vb, Item_transaction.vb
CREATE TABLE `units` (
  `id`   int(11) NOT NULL AUTO_INCREMENT,             -- New_Unit inserts without it
  `unit` varchar(100) DEFAULT NULL,
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadData line 703); categories.vb
CREATE TABLE `categories` (
  `id`         int(11) NOT NULL AUTO_INCREMENT,       -- id 1 = system category (categories.vb:120); category inserts without it
  `deptcode`   varchar(50) DEFAULT NULL,
  `category`   varchar(255) DEFAULT NULL,
  `itemprefix` varchar(50) DEFAULT NULL,
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadData2 lines 704-705); CountList.vb
-- NOTE: must NOT have columns named status, countdate or comment (CountList.vb:37 would be ambiguous)
CREATE TABLE `contacts` (
  `id`       int(11) NOT NULL,
  `cname`    varchar(255) DEFAULT NULL,
  `customer` tinyint(1) NOT NULL DEFAULT 0,
  `supplier` tinyint(1) NOT NULL DEFAULT 0,
  `active`   tinyint(1) NOT NULL DEFAULT 1,
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadData line 706, checkQOH line 734); MoveOut.vb, Search_item.vb, categories.vb
CREATE TABLE `items` (
  `id`           int(11) NOT NULL AUTO_INCREMENT,     -- Inventory inserts without it
  `code`         varchar(100) DEFAULT NULL,
  `barcode`      varchar(100) DEFAULT NULL,
  `i_name`       varchar(255) DEFAULT NULL,
  `description`  varchar(255) DEFAULT NULL,
  `category_id`  int(11) DEFAULT NULL,                -- -> categories.id
  `item_type`    int(11) NOT NULL DEFAULT 0,          -- <2 stock item, 2 = kit, 4 = variant item
  `base_unit`    int(11) DEFAULT NULL,                -- -> units.id
  `dup`          int(11) DEFAULT NULL,                -- default unit id (-> units.id)
  `dpu`          int(11) DEFAULT NULL,                -- default purchase unit id (-> units.id; Item_pricing comboBox3)
  `cp`           decimal(15,2) NOT NULL DEFAULT 0.00, -- cost price
  `up`           decimal(15,2) NOT NULL DEFAULT 0.00, -- unit (selling) price
  `min_price`    decimal(15,2) NOT NULL DEFAULT 0.00, -- lowest selling price of the base unit (Inventory)
  `taxcode`      int(11) NOT NULL DEFAULT 0,          -- tax code of the item (0 = none), as sales/purchases.taxcode
  `qoh`          decimal(15,2) DEFAULT 0.00,          -- quantity on hand (nullable: code tests "")
  `has_exp_date` tinyint(1) NOT NULL DEFAULT 0,
  `img`          longblob,
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (GetExpiredItemsNumber line 434); MoveOut.vb, sitem.vb, Exp_product_Counting.vb
CREATE TABLE `item_expiry` (
  `trans_id`    int(11) NOT NULL AUTO_INCREMENT,      -- omitted by INSERTs, used as row key
  `item_id`     int(11) NOT NULL,                     -- -> items.id
  `exp_date`    date DEFAULT NULL,
  `qty`         decimal(15,2) NOT NULL DEFAULT 0.00,
  `purchase_id` int(11) DEFAULT NULL,                 -- -> purchase_orders.id
  `locid`       int(11) NOT NULL DEFAULT 1,           -- added by Activate_Multistore.vb:35 if absent
  PRIMARY KEY (`trans_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (GetLocations line 371); AddEmployeeLocations.vb, MoveOut.vb, Activate_Multistore.vb
CREATE TABLE `locations` (
  `id`        int(11) NOT NULL,                       -- 1 = main store
  `storename` varchar(255) DEFAULT NULL,
  `address`   varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)                                  -- needed by INSERT IGNORE (Activate_Multistore.vb:51)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadAccountCodes line 758)
CREATE TABLE `finance_year` (
  `id`      int(11) NOT NULL,
  `current` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadAccountCodes line 763)
CREATE TABLE `account_link_junction` (
  `account_link_profile_id` int(11) NOT NULL,
  `account_link_id`         int(11) NOT NULL,
  `account_code`            varchar(50) DEFAULT NULL,
  PRIMARY KEY (`account_link_profile_id`,`account_link_id`)   -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (DMax line 713); Activate_Multistore.vb:39
-- One row per started business day (reports.CheckStartDay writes it; AccDateID = the latest id).
CREATE TABLE `openbal` (
  `id`    int(11) NOT NULL,
  `date`   datetime DEFAULT NULL,                     -- when the day was started
  `amount` decimal(15,2) NOT NULL DEFAULT 0.00,       -- opening cash
  `empid`  int(11) DEFAULT NULL,                      -- who started it
  `locid` int(11) NOT NULL DEFAULT 1,                 -- added by Activate_Multistore.vb:39 if absent
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Activate_Multistore.vb (ALTER line 36); AuditLog(...) helper, body not in repo
CREATE TABLE `audit` (
  `id`       int(11) NOT NULL AUTO_INCREMENT,
  `date`     datetime DEFAULT NULL,                   -- written by DB_Module.AuditLog
  `empid`    int(11) DEFAULT NULL,                    -- -> employee.id
  `activity` varchar(255) DEFAULT NULL,
  `locid`    int(11) NULL,                            -- added by Activate_Multistore.vb:36 if absent
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Activate_Multistore.vb (ALTER line 37); Expenditure form not in repo
CREATE TABLE `expense` (
  `id`    int(11) NOT NULL AUTO_INCREMENT,
  `date`        datetime DEFAULT NULL,                -- Expenditure (Cash Out) page
  `amount`      decimal(15,2) NOT NULL DEFAULT 0.00,
  `description` varchar(255) DEFAULT NULL,            -- what for
  `empid`       int(11) DEFAULT NULL,                 -- -> employee.id
  `locid` int(11) NOT NULL DEFAULT 1,                 -- added by Activate_Multistore.vb:37 if absent
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/CountList.vb (lines 17-37, 159); Item_transaction.vb:68,80
CREATE TABLE `itemcount` (
  `id`        int(11) NOT NULL AUTO_INCREMENT,        -- AddCountList inserts without it
  `countdate` datetime DEFAULT NULL,
  `status`    tinyint(1) NOT NULL DEFAULT 0,          -- TRUE = closed
  `employee`  int(11) DEFAULT NULL,                   -- -> employee.id (EmpID of who made the count)
  `comment`   varchar(255) DEFAULT NULL,
  `locid`     int(11) NOT NULL DEFAULT 1,             -- added by Activate_Multistore.vb:38 if absent
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/CountList.vb (lines 34, 158); Item_transaction.vb:68,80
-- NOTE: must NOT have a column named id (join "ON (id=cid)" would be ambiguous)
CREATE TABLE `itemcounting` (
  `cid`    int(11) NOT NULL,                          -- -> itemcount.id
  `itemid` int(11) NOT NULL,                          -- -> items.id
  `qoh`    decimal(15,2) DEFAULT NULL,                -- system quantity at count time
  `qty`    decimal(15,2) DEFAULT NULL,                -- counted quantity (NULL = not counted)
  `expdet` text,                                      -- Counting: Exp_product_Counting.Result (date:QOH:count:existing|...)
  PRIMARY KEY (`cid`,`itemid`)                        -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/DateSelect.vb (LoadCombo line 87)
CREATE TABLE `employee` (
  `id`      int(11) NOT NULL,
  `empname` varchar(255) DEFAULT NULL,
  `username` varchar(100) DEFAULT NULL,               -- LogIn: sign-in name
  `password` varchar(64) DEFAULT NULL,                -- LogIn/ChangePassword: Encryption.GetMd5Hash
  `role`    int(11) DEFAULT NULL,                     -- -> role.roleid (Emprole; 1 = administrator)
  `photo`   longtext,                                 -- Base64 image (EmpPhoto), may be empty
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_pricing.vb (LoadProfiles line 211)
CREATE TABLE `price_profile` (
  `id`      int(11) NOT NULL,
  `profile` varchar(100) DEFAULT NULL,
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_pricing.vb (line 257); sitem.vb:244
-- NOTE: must NOT have columns named id or unit (sitem.vb:244 joins units without qualifiers)
CREATE TABLE `prices` (
  `items_id`  int(11) NOT NULL,                       -- -> items.id
  `units_id`  int(11) NOT NULL,                       -- -> units.id
  `qty`       decimal(15,2) NOT NULL DEFAULT 1.00,    -- base units per this unit
  `price`     decimal(15,2) NOT NULL DEFAULT 0.00,    -- selling price
  `p_price`   decimal(15,2) NOT NULL DEFAULT 0.00,    -- purchase (cost) price
  `min_price` decimal(15,2) NOT NULL DEFAULT 0.00,
  PRIMARY KEY (`items_id`,`units_id`)                 -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_pricing.vb (lines 463, 538)
CREATE TABLE `profile_basic` (
  `items_id`         int(11) NOT NULL,
  `price_profile_id` int(11) NOT NULL,
  `min_price`        decimal(15,2) NOT NULL DEFAULT 0.00,
  `up`               decimal(15,2) NOT NULL DEFAULT 0.00,
  PRIMARY KEY (`items_id`,`price_profile_id`)         -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_pricing.vb (lines 483, 548)
CREATE TABLE `profile_prices` (
  `units_id`         int(11) NOT NULL,
  `items_id`         int(11) NOT NULL,
  `price_profile_id` int(11) NOT NULL,
  `min_price`        decimal(15,2) NOT NULL DEFAULT 0.00,
  `up`               decimal(15,2) NOT NULL DEFAULT 0.00,
  PRIMARY KEY (`items_id`,`price_profile_id`,`units_id`)  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_transaction.vb (line 65); MoveOut.vb, Person_history.vb
-- NOTE: must NOT have qty, up, amount, items_id, ext_qty, rec_id, unit (unqualified in Item_transaction.vb:65)
CREATE TABLE `sales_orders` (
  `id`          int(11) NOT NULL,                     -- app computes DMax(id)+1 (MoveOut.vb:583)
  `cust_id`     int(11) DEFAULT NULL,                 -- customer, or destination location for a move
  `date`        datetime DEFAULT NULL,
  `total`       decimal(15,2) NOT NULL DEFAULT 0.00,
  `amt`         decimal(15,2) NOT NULL DEFAULT 0.00,
  `amt_paid`    decimal(15,2) NOT NULL DEFAULT 0.00,
  `change`      decimal(15,2) NOT NULL DEFAULT 0.00,
  `to_acct`     decimal(15,2) NOT NULL DEFAULT 0.00,  -- receives the tax amount in MoveOut.vb
  `held`        tinyint(1) NOT NULL DEFAULT 0,
  `employee_id` int(11) DEFAULT NULL,
  `trans_type`  varchar(50) DEFAULT NULL,             -- e.g. 'move'
  `momo`        decimal(15,2) NOT NULL DEFAULT 0.00,  -- type uncertain (only "momo=0" seen)
  `locid`       int(11) NOT NULL DEFAULT 1,           -- added by Activate_Multistore.vb:41 if absent
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_transaction.vb (line 65); MoveOut.vb:614,680,972
-- NOTE: must NOT have date, held, trans_type (unqualified in Item_transaction.vb:65) -- but see
--       DSum("sales","ext_qty","date < ... AND held = false") at Item_transaction.vb:78 (conflict)
CREATE TABLE `sales` (
  `id`          int(11) NOT NULL AUTO_INCREMENT,      -- omitted by INSERT, read as `sales`.`id`
  `rec_id`      int(11) NOT NULL,                     -- -> sales_orders.id
  `items_id`    int(11) NOT NULL,                     -- -> items.id
  `description` varchar(255) DEFAULT NULL,
  `qty`         decimal(15,2) NOT NULL DEFAULT 0.00,
  `unit`        int(11) DEFAULT NULL,                 -- -> units.id ("null" is written)
  `up`          decimal(15,2) NOT NULL DEFAULT 0.00,
  `amount`      decimal(15,2) NOT NULL DEFAULT 0.00,
  `ki`          tinyint(1) NOT NULL DEFAULT 0,        -- kit item flag
  `ext_qty`     decimal(15,2) NOT NULL DEFAULT 0.00,  -- qty in base units
  `taxcode`     int(11) NOT NULL DEFAULT 0,
  `locid`       int(11) NOT NULL DEFAULT 1,           -- added by Activate_Multistore.vb:43 if absent
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_transaction.vb (line 66); MoveOut.vb, Person_history.vb
CREATE TABLE `purchase_orders` (
  `id`          int(11) NOT NULL,                     -- app computes DMax(id)+1 (MoveOut.vb:600,634)
  `supp_id`     int(11) DEFAULT NULL,                 -- supplier, or source location for a move
  `date`        datetime DEFAULT NULL,
  `total`       decimal(15,2) NOT NULL DEFAULT 0.00,
  `amt`         decimal(15,2) NOT NULL DEFAULT 0.00,
  `amt_paid`    decimal(15,2) NOT NULL DEFAULT 0.00,
  `change`      decimal(15,2) NOT NULL DEFAULT 0.00,
  `to_acct`     decimal(15,2) NOT NULL DEFAULT 0.00,
  `held`        tinyint(1) NOT NULL DEFAULT 0,
  `employee_id` int(11) DEFAULT NULL,
  `trans_type`  varchar(50) DEFAULT NULL,
  `taxcode`     int(11) NOT NULL DEFAULT 0,
  `locid`       int(11) NOT NULL DEFAULT 1,           -- added by Activate_Multistore.vb:40 if absent
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Item_transaction.vb (line 66); MoveOut.vb:651,686,692,977
CREATE TABLE `purchases` (
  `id`          int(11) NOT NULL AUTO_INCREMENT,      -- omitted by INSERT, read as purchases.id
  `rec_id`      int(11) NOT NULL,                     -- -> purchase_orders.id
  `items_id`    int(11) NOT NULL,
  `description` varchar(255) DEFAULT NULL,
  `qty`         decimal(15,2) NOT NULL DEFAULT 0.00,
  `unit`        int(11) DEFAULT NULL,
  `cp`          decimal(15,2) NOT NULL DEFAULT 0.00,
  `amount`      decimal(15,2) NOT NULL DEFAULT 0.00,
  `ki`          tinyint(1) NOT NULL DEFAULT 0,
  `ext_qty`     decimal(15,2) NOT NULL DEFAULT 0.00,
  `taxcode`     int(11) NOT NULL DEFAULT 0,
  `locid`       int(11) NOT NULL DEFAULT 1,           -- added by Activate_Multistore.vb:42 if absent
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MoveOut.vb (LoadDatatable line 701)
CREATE TABLE `kititem_items` (
  `items_id`   int(11) NOT NULL,                      -- the kit
  `kititem_id` int(11) NOT NULL,                      -- a component item
  `qty`        decimal(15,2) NOT NULL DEFAULT 1.00,
  PRIMARY KEY (`items_id`,`kititem_id`)               -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/SecurityTemplate.vb (LoadCombo line 53)
CREATE TABLE `role` (
  `roleid`      int(11) NOT NULL,                     -- 1 = full access
  `description` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`roleid`)                              -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/SecurityTemplate.vb (lines 60, 79, 111)
-- Read with SELECT * and by POSITION: Item(0)=id (int), Item(1)=label (text), Item(2)=int.
CREATE TABLE `security_items` (
  `itemid` int(11) NOT NULL,                          -- must be the 1st column
  `description` varchar(255) DEFAULT NULL,           -- 2nd column: the label (read as dt.Rows(i)(1))
  `parent` int(11) NOT NULL DEFAULT 0,                -- 0 = top level; likely the 3rd column (Item(2))
  PRIMARY KEY (`itemid`)                              -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/SecurityTemplate.vb (lines 23, 31, 174)
CREATE TABLE `security_template` (
  `roleid`  int(11) NOT NULL,
  `itemid`  int(11) NOT NULL,
  `itemval` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`roleid`,`itemid`)                     -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Savevarients.vb (line 124); sitem.vb:468
-- NOTE: must not share column names pv_id / item_id with product_variant_detail
CREATE TABLE `product_variant` (
  `pv_id`       int(11) NOT NULL AUTO_INCREMENT,      -- Inventory inserts without it
  `item_id`     int(11) NOT NULL,                     -- -> items.id
  `description` varchar(255) DEFAULT NULL,
  `qoh`         decimal(15,2) NOT NULL DEFAULT 0.00,
  `up`          decimal(15,2) NOT NULL DEFAULT 0.00,
  `min_price`   decimal(15,2) NOT NULL DEFAULT 0.00,
  PRIMARY KEY (`pv_id`)                               -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Savevarients.vb (line 124)
CREATE TABLE `product_variant_detail` (
  `product_variant_pv_id` int(11) NOT NULL,           -- -> product_variant.pv_id
  `variant_value_val_id`  int(11) NOT NULL,           -- -> variant_value.val_id
  PRIMARY KEY (`product_variant_pv_id`,`variant_value_val_id`)  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Select_Variant.vb (line 32)
CREATE TABLE `variant` (
  `var_id`   int(11) NOT NULL AUTO_INCREMENT,         -- Add_Variant inserts without it
  `var_name` varchar(45) DEFAULT NULL,
  PRIMARY KEY (`var_id`)                              -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/Select_Variant.vb (line 63); variant_values.vb:26,66,68
CREATE TABLE `variant_value` (
  `val_id`         int(11) NOT NULL AUTO_INCREMENT,   -- omitted by INSERT (variant_values.vb:68)
  `value`          varchar(45) DEFAULT NULL,          -- VarChar parameter size 45
  `variant_var_id` int(11) NOT NULL,                  -- -> variant.var_id
  PRIMARY KEY (`val_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- Report designs (ReportDesigner5 XML from Report.Save): saved by settings' Report Designs tab,
-- listed and printed by reports (ReportParameters.ReportDesignID -> id). A design's SQL may use
-- @dt1, @dt2 (the period chosen in DateSelect) and @emp (the employee chosen there, -1 = all).
CREATE TABLE IF NOT EXISTS `report_designs` (
  `id`          int(11) NOT NULL AUTO_INCREMENT,
  `report_type` varchar(100) DEFAULT NULL,            -- group (settings comboBox1 "Report Type")
  `name`        varchar(255) DEFAULT NULL,
  `design`      longtext,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- Accounting link (settings' Accounting tab): settings 23 and 24 hold the chosen company and link
-- profile; account_link_junction gives each posting (account_link) of a profile its account code.
CREATE TABLE IF NOT EXISTS `account_company` (
  `id`   int(11) NOT NULL,
  `name` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;
CREATE TABLE IF NOT EXISTS `account_link_profile` (
  `id`      int(11) NOT NULL,
  `profile` varchar(100) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;
CREATE TABLE IF NOT EXISTS `account_link` (
  `id`          int(11) NOT NULL,
  `link`        varchar(100) DEFAULT NULL,
  `description` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;
INSERT INTO `account_company` (`id`, `name`) VALUES (1, 'Main');
INSERT INTO `account_link_profile` (`id`, `profile`) VALUES (1, 'Default');
INSERT INTO `account_link` (`id`, `link`, `description`) VALUES (1, 'Sales', 'Sales income'),
  (2, 'Sales Tax', 'Tax charged on sales'), (3, 'Cash', 'Cash received and paid'),
  (4, 'Customers', 'Amounts customers owe'), (5, 'Purchases', 'Goods bought'),
  (6, 'Suppliers', 'Amounts owed to suppliers'), (7, 'Expenses', 'Cash out');

-- The main store location, as Activate_Multistore.vb:51 inserts it, and role 1 (full access,
-- SecurityTemplate.vb / DB_Module.SecurityVal).
INSERT INTO `locations` (`id`, `storename`, `address`) VALUES (1, 'Main', 'Main Location');
INSERT INTO `role` (`roleid`, `description`) VALUES (1, 'Administrator');
-- The system category (id 1) that categories refuses to delete.
INSERT INTO `categories` (`id`, `category`) VALUES (1, 'General');
