/*
 * Empty migration whose Up and Down make no schema changes.
 */
using System.Data.Entity.Migrations;
 
namespace Syrono.Library.Migrations
{
    public partial class Syrono : DbMigration
    {
        public override void Up()
        {
        }
        
        public override void Down()
        {
        }
    }
}
