namespace Point_Of_Sale.Migrations
{
    using System;
    using System.CodeDom.Compiler;
    using System.Data.Entity.Migrations;
    using System.Data.Entity.Migrations.Infrastructure;
    using System.Resources;
    
    [GeneratedCode("EntityFramework.Migrations", "6.4.4")]
    public sealed class SellingBillBarCodeMigration : DbMigration, IMigrationMetadata
    {
        private readonly ResourceManager Resources = new ResourceManager(typeof(SellingBillBarCodeMigration));
        
        string IMigrationMetadata.Id
        {
            get { return "202008282230118_007"; }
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
            RenameColumn("dbo.SellingBills", "Item_Name", "ItemName");
            RenameIndex("dbo.SellingBills", "IX_Item_Name", "IX_ItemName");
            AddColumn("dbo.SellingBills", "BarCode", c => c.String(nullable: false));
        }
        
        public override void Down()
        {
            DropColumn("dbo.SellingBills", "BarCode");
            RenameIndex("dbo.SellingBills", "IX_ItemName", "IX_Item_Name");
            RenameColumn("dbo.SellingBills", "ItemName", "Item_Name");
        }
    }
}
