namespace Point_Of_Sale.Migrations
{
    using System;
    using System.CodeDom.Compiler;
    using System.Data.Entity.Migrations;
    using System.Data.Entity.Migrations.Infrastructure;
    using System.Resources;
    
    [GeneratedCode("EntityFramework.Migrations", "6.4.4")]
    public sealed class InventoryItemNameAndCategoryMigration : DbMigration, IMigrationMetadata
    {
        private readonly ResourceManager Resources = new ResourceManager(typeof(InventoryItemNameAndCategoryMigration));
        
        string IMigrationMetadata.Id
        {
            get { return "202008261657295_002"; }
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
            RenameColumn("dbo.Inventories", "Item_Name", "ItemName");
            RenameIndex("dbo.Inventories", "IX_Item_Name", "IX_ItemName");
            AddColumn("dbo.Inventories", "CategoryName", c => c.String());
        }
        
        public override void Down()
        {
            DropColumn("dbo.Inventories", "CategoryName");
            RenameIndex("dbo.Inventories", "IX_ItemName", "IX_Item_Name");
            RenameColumn("dbo.Inventories", "ItemName", "Item_Name");
        }
    }
}
