namespace Point_Of_Sale.Migrations
{
    using System.CodeDom.Compiler;
    using System.Data.Entity.Migrations;
    using System.Data.Entity.Migrations.Infrastructure;
    using System.Resources;
    
    [GeneratedCode("EntityFramework.Migrations", "6.4.4")]
    public sealed class SellBillSummaryItemCountMigration : DbMigration, IMigrationMetadata
    {
        private readonly ResourceManager Resources = new ResourceManager(typeof(SellBillSummaryItemCountMigration));
        
        string IMigrationMetadata.Id
        {
            get { return "202008290115325_008"; }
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
            AddColumn("dbo.SellBillSummaries", "NumberOfItems", c => c.Int(nullable: false));
        }
        
        public override void Down()
        {
            DropColumn("dbo.SellBillSummaries", "NumberOfItems");
        }
    }
}
