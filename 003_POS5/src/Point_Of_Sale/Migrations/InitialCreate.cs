namespace Point_Of_Sale.Migrations
{
    using System;
    using System.CodeDom.Compiler;
    using System.Data.Entity.Migrations;
    using System.Data.Entity.Migrations.Infrastructure;
    using System.Resources;
    
    [GeneratedCode("EntityFramework.Migrations", "6.4.4")]
    public sealed class InitialCreate : DbMigration, IMigrationMetadata
    {
        private readonly ResourceManager Resources = new ResourceManager(typeof(InitialCreate));
        
        string IMigrationMetadata.Id
        {
            get { return "202008261637026_001"; }
        }
        
        string IMigrationMetadata.Source
        {
            get { return null; }
        }
        
        string IMigrationMetadata.Target
        {
            get { return Resources.GetString("Target"); }
        }
        
        public override void Up()
        {
            CreateTable(
                "dbo.Customers",
                c => new
                    {
                        Id = c.Int(nullable: false, identity: true),
                        PhoneNumber = c.String(nullable: false),
                        Name = c.String(),
                    })
                .PrimaryKey(t => t.Id);
            
            CreateTable(
                "dbo.Inventories",
                c => new
                    {
                        Item_Name = c.String(nullable: false, maxLength: 128),
                        AvailableQty = c.Single(nullable: false),
                        QtyBought = c.Int(nullable: false, identity: true),
                        SupplierName = c.String(nullable: false),
                        BuyingPrice = c.Single(nullable: false),
                        IsActive = c.Int(nullable: false),
                    })
                .PrimaryKey(t => new { t.Item_Name, t.BuyingPrice })
                .ForeignKey("dbo.Items", t => t.Item_Name, cascadeDelete: true)
                .Index(t => t.Item_Name);
            
            CreateTable(
                "dbo.Items",
                c => new
                    {
                        Name = c.String(nullable: false, maxLength: 128),
                        account_id = c.Int(nullable: false, identity: true),
                    })
                .PrimaryKey(t => t.Name);
            
            CreateTable(
                "dbo.InventoryLogs",
                c => new
                    {
                        Id = c.Int(nullable: false, identity: true),
                        Item_Name = c.String(maxLength: 128),
                        Qty = c.Int(nullable: false),
                        User_Name = c.String(maxLength: 128),
                        Remarks = c.String(nullable: false),
                        account_id = c.Int(nullable: false),
                        AdditionQty = c.Int(nullable: false),
                        SubtractionQty = c.Int(nullable: false),
                    })
                .PrimaryKey(t => t.Id)
                .ForeignKey("dbo.Items", t => t.Item_Name)
                .ForeignKey("dbo.Users", t => t.User_Name)
                .Index(t => t.Item_Name)
                .Index(t => t.User_Name);
            
            CreateTable(
                "dbo.Users",
                c => new
                    {
                        UserName = c.String(nullable: false, maxLength: 128),
                        Id = c.Int(nullable: false, identity: true),
                        Password = c.String(nullable: false),
                        Role = c.String(nullable: false),
                        IsVerified = c.Boolean(nullable: false),
                        IsBlocked = c.Boolean(nullable: false),
                        IsAdmin = c.Boolean(nullable: false),
                    })
                .PrimaryKey(t => t.UserName);
            
            CreateTable(
                "dbo.SellingBills",
                c => new
                    {
                        SellBill_Id = c.Int(nullable: false),
                        Item_Name = c.String(nullable: false, maxLength: 128),
                        QtySold = c.Single(nullable: false),
                        BuyingPrice = c.Single(nullable: false),
                        SellingPrice = c.Single(nullable: false),
                        account_id = c.Int(nullable: false),
                    })
                .PrimaryKey(t => new { t.SellBill_Id, t.Item_Name })
                .ForeignKey("dbo.Items", t => t.Item_Name, cascadeDelete: true)
                .ForeignKey("dbo.SellBillSummaries", t => t.SellBill_Id, cascadeDelete: true)
                .Index(t => t.SellBill_Id)
                .Index(t => t.Item_Name);
            
            CreateTable(
                "dbo.SellBillSummaries",
                c => new
                    {
                        Id = c.Int(nullable: false, identity: true),
                        TotalAmount = c.Single(nullable: false),
                        ReceiveAmount = c.Single(nullable: false),
                        Customer_Id = c.Int(nullable: false),
                        Employee_UserName = c.String(nullable: false),
                        Daily_Id = c.Int(nullable: false),
                        account_id = c.Int(nullable: false),
                        profit = c.Int(nullable: false),
                    })
                .PrimaryKey(t => t.Id)
                .ForeignKey("dbo.Customers", t => t.Customer_Id, cascadeDelete: true)
                .Index(t => t.Customer_Id);
            
        }
        
        public override void Down()
        {
            DropForeignKey("dbo.Inventories", "Item_Name", "dbo.Items");
            DropForeignKey("dbo.SellingBills", "SellBill_Id", "dbo.SellBillSummaries");
            DropForeignKey("dbo.SellBillSummaries", "Customer_Id", "dbo.Customers");
            DropForeignKey("dbo.SellingBills", "Item_Name", "dbo.Items");
            DropForeignKey("dbo.InventoryLogs", "User_Name", "dbo.Users");
            DropForeignKey("dbo.InventoryLogs", "Item_Name", "dbo.Items");
            DropIndex("dbo.SellBillSummaries", new[] { "Customer_Id" });
            DropIndex("dbo.SellingBills", new[] { "Item_Name" });
            DropIndex("dbo.SellingBills", new[] { "SellBill_Id" });
            DropIndex("dbo.InventoryLogs", new[] { "User_Name" });
            DropIndex("dbo.InventoryLogs", new[] { "Item_Name" });
            DropIndex("dbo.Inventories", new[] { "Item_Name" });
            DropTable("dbo.SellBillSummaries");
            DropTable("dbo.SellingBills");
            DropTable("dbo.Users");
            DropTable("dbo.InventoryLogs");
            DropTable("dbo.Items");
            DropTable("dbo.Inventories");
            DropTable("dbo.Customers");
        }
    }
}
