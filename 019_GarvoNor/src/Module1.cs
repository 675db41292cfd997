/*
 * Declares an empty global class Module1 with no members.
 */
using AlleRio;
using KGTrayObjects;
using GarvoNor;
using VelteRio;

class Module1
{

}
