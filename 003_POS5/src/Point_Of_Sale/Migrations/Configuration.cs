namespace Point_Of_Sale.Migrations
{
    using Controllers;
    using System.Data.Entity;
    using System.Data.Entity.Migrations;

    /// <summary>
    /// Migrations run only when added explicitly, because automatic migrations are turned off in
    /// the constructor.
    /// </summary>
    internal sealed class Configuration : DbMigrationsConfiguration<Controllers.DataContext>
    {
        public Configuration()
        {
            AutomaticMigrationsEnabled = false;
        }

        protected override void Seed(Controllers.DataContext context)
        {
        }
    }
}
