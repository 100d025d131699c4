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
  `id`   int(11) NOT NULL,                            -- AUTO_INCREMENT likely (insert not in repo)
  `unit` varchar(100) DEFAULT NULL,
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/MainForm.vb (LoadData line 703); categories.vb
CREATE TABLE `categories` (
  `id`         int(11) NOT NULL,                      -- id 1 = system category (categories.vb:120)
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
  `id`           int(11) NOT NULL,                    -- AUTO_INCREMENT likely (insert not in repo)
  `code`         varchar(100) DEFAULT NULL,
  `barcode`      varchar(100) DEFAULT NULL,
  `i_name`       varchar(255) DEFAULT NULL,
  `description`  varchar(255) DEFAULT NULL,
  `category_id`  int(11) DEFAULT NULL,                -- -> categories.id
  `item_type`    int(11) NOT NULL DEFAULT 0,          -- <2 stock item, 2 = kit, 4 = variant item
  `base_unit`    int(11) DEFAULT NULL,                -- -> units.id
  `dup`          int(11) DEFAULT NULL,                -- default unit id (-> units.id)
  `cp`           decimal(15,2) NOT NULL DEFAULT 0.00, -- cost price
  `up`           decimal(15,2) NOT NULL DEFAULT 0.00, -- unit (selling) price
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
CREATE TABLE `openbal` (
  `id`    int(11) NOT NULL,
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
  `locid` int(11) NOT NULL DEFAULT 1,                 -- added by Activate_Multistore.vb:37 if absent
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/CountList.vb (lines 17-37, 159); Item_transaction.vb:68,80
CREATE TABLE `itemcount` (
  `id`        int(11) NOT NULL,                       -- AUTO_INCREMENT likely (insert not in repo)
  `countdate` datetime DEFAULT NULL,
  `status`    tinyint(1) NOT NULL DEFAULT 0,          -- TRUE = closed
  `employee`  int(11) DEFAULT NULL,                   -- joined to contacts.id (CountList.vb:37)
  `comment`   varchar(255) DEFAULT NULL,
  `locid`     int(11) NOT NULL DEFAULT 1,             -- added by Activate_Multistore.vb:38 if absent
  -- `cname` ???  Dcount("itemcount", "...lcase(cname)...") at CountList.vb:17 implies it, but the
  --              JOIN at CountList.vb:37 reads cname from contacts; having it in both is ambiguous.
  PRIMARY KEY (`id`)                                  -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/CountList.vb (lines 34, 158); Item_transaction.vb:68,80
-- NOTE: must NOT have a column named id (join "ON (id=cid)" would be ambiguous)
CREATE TABLE `itemcounting` (
  `cid`    int(11) NOT NULL,                          -- -> itemcount.id
  `itemid` int(11) NOT NULL,                          -- -> items.id
  `qoh`    decimal(15,2) DEFAULT NULL,                -- system quantity at count time
  `qty`    decimal(15,2) DEFAULT NULL,                -- counted quantity (NULL = not counted)
  PRIMARY KEY (`cid`,`itemid`)                        -- inferred
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- first user: 003_POS5/src/POS5/DateSelect.vb (LoadCombo line 87)
CREATE TABLE `employee` (
  `id`      int(11) NOT NULL,
  `empname` varchar(255) DEFAULT NULL,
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
  `pv_id`       int(11) NOT NULL,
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
  `var_id`   int(11) NOT NULL,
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

-- The main store location, as Activate_Multistore.vb:51 inserts it, and role 1 (full access,
-- SecurityTemplate.vb / DB_Module.SecurityVal).
INSERT INTO `locations` (`id`, `storename`, `address`) VALUES (1, 'Main', 'Main Location');
INSERT INTO `role` (`roleid`, `description`) VALUES (1, 'Administrator');
