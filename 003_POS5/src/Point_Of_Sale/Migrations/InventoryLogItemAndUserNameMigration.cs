namespace Point_Of_Sale.Migrations
{
    using System.CodeDom.Compiler;
    using System.Data.Entity.Migrations;
    using System.Data.Entity.Migrations.Infrastructure;
    using System.Resources;
    
    [GeneratedCode("EntityFramework.Migrations", "6.4.4")]
    public sealed class InventoryLogItemAndUserNameMigration : DbMigration, IMigrationMetadata
    {
        private readonly ResourceManager Resources = new ResourceManager(typeof(InventoryLogItemAndUserNameMigration));
        
        string IMigrationMetadata.Id
        {
            get { return "202008262013492_003"; }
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
            RenameColumn("dbo.InventoryLogs", "Item_Name", "ItemName");
            RenameColumn("dbo.InventoryLogs", "User_Name", "UserName");
            RenameIndex("dbo.InventoryLogs", "IX_Item_Name", "IX_ItemName");
            RenameIndex("dbo.InventoryLogs", "IX_User_Name", "IX_UserName");
        }
        
        public override void Down()
        {
            RenameIndex("dbo.InventoryLogs", "IX_UserName", "IX_User_Name");
            RenameIndex("dbo.InventoryLogs", "IX_ItemName", "IX_Item_Name");
            RenameColumn("dbo.InventoryLogs", "UserName", "User_Name");
            RenameColumn("dbo.InventoryLogs", "ItemName", "Item_Name");
        }
    }
}
