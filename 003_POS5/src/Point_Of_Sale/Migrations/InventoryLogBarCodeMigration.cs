namespace Point_Of_Sale.Migrations
{
    using System;
    using System.CodeDom.Compiler;
    using System.Data.Entity.Migrations;
    using System.Data.Entity.Migrations.Infrastructure;
    using System.Resources;
    
    [GeneratedCode("EntityFramework.Migrations", "6.4.4")]
    public sealed class InventoryLogBarCodeMigration : DbMigration, IMigrationMetadata
    {
        private readonly ResourceManager Resources = new ResourceManager(typeof(InventoryLogBarCodeMigration));
        
        string IMigrationMetadata.Id
        {
            get { return "202008271153138_006"; }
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
            AddColumn("dbo.InventoryLogs", "BarCode", c => c.String(nullable: false));
        }
        
        public override void Down()
        {
            DropColumn("dbo.InventoryLogs", "BarCode");
        }
    }
}
