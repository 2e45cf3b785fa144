using System;

namespace BibInterfaceSerie
{
    /// <summary>
    /// Keeps the relay state locally in one byte, where bit n-1 stands for relay n. Every command
    /// resends the whole byte in the frame 42, 42, state, 35.
    /// </summary>
    public class CarteSerie : JH.CommBase.CommBase
    {
        //Etat des relais sous forme de 1 octet
        private System.Byte EtatRelais;
        //Etats des voies analogique sous forme de 2 
        private System.Byte ValAnalogique1;
        private System.Byte ValAnalogique2;
        //Variable de reception serie
        private int numero_valeur;
        //Numero du port
        private int Port;
        /// <summary>
        /// Opens the port as soon as the object is built, so an unavailable COM port fails here
        /// rather than on the first command.
        /// </summary>
        public CarteSerie(int NumeroPort) : base()
        {
            //Sauvegarde du numero de port
            this.Port = NumeroPort;
            //Reset du numero de valeur, il s'agit d'une variable pour
            this.numero_valeur = 0;
            //Initialisation de l'etat des relais... A tout a zero!
            this.EtatRelais = 0;
            //Nous sommes prets, on ouvre la carte serie!
            base.Open();
        }

        protected override JH.CommBase.CommBase.CommBaseSettings CommSettings()
        {
            JH.CommBase.CommBase.CommBaseSettings Config = new JH.CommBase.CommBase.CommBaseSettings();
            //Initialisation de la communication serie : 
            Config.baudRate = 9600; //La carte fonctionne a 9600 bauds
            // For example, port 3 gives "COM3:".
            Config.port = "COM" + this.Port + ":";
            return Config;
        }

        /// <summary>
        /// Reads a three-byte reply. The first byte is skipped, and the next two are the analog
        /// values. After the third byte the counter returns to 0, so a lost byte shifts every later
        /// reply.
        /// </summary>
        protected override void OnRxChar(System.Byte ch)
        {
                if (numero_valeur == 0) //Si on a pas recu d'en-tête... 
                    numero_valeur++; //On passe a la suite, c'est tout!
                else if (numero_valeur == 1) //Si l'en-tete a été recu, il s'agit de la premiere donnée
                {
                    this.ValAnalogique1 = ch; //On la place dans sa variable
                    numero_valeur++;
                }
                else if (numero_valeur == 2) //Si il s'agit de la deuxiemme
                {
                    this.ValAnalogique2 = ch; //On la place dans sa variable
                    this.numero_valeur = 0; //Puis on reset le compteur de valeur
                }
        }

        /// <summary>
        /// Sends the stored relay byte, then waits 500 ms for the reply. The relay flags come from
        /// the local byte, not from the board. The analog values are the last ones stored by
        /// OnRxChar, even if no reply arrived in time.
        /// </summary>
        public InfosCarte Infos()
        {
            //Variable temporaire representant un relais
            System.Byte Rel = 0x01;
            //Structure temporaire
            InfosCarte Infos;
            //Demande d'etat de la carte... Attention : les valeurs analogique peuvent etre quelconque à l'envoi, il s'agit
            //Bien de valeurs renvoyées par la carte sur demande
            base.SendImmediate(42); base.SendImmediate(42); base.SendImmediate(this.EtatRelais);
            //Signal de fin de trame
            base.SendImmediate(35);
            //On envoi de suite (sans attendre que le buffer soit plein)
            base.Flush();
            //On attend la réponse
            base.Sleep(500);

            //On crée la structure de reponse
                //On ajoute les valeurs analogiques :
                Infos.ValeurAnalogique1 = this.ValAnalogique1;
                Infos.ValeurAnalogique2 = this.ValAnalogique2;
                //Decodage de l'etat des relais
                Infos.Relais1 = ((this.EtatRelais & Rel) != 0);
                // Rel walks 0x01, 0x02 up to 0x80. It never exceeds a byte, so Convert.ToByte does
                // not throw.
                Rel = Convert.ToByte(Rel << 1);
                Infos.Relais2 = ((this.EtatRelais & Rel) != 0);
                Rel = Convert.ToByte(Rel << 1);
                Infos.Relais3 = ((this.EtatRelais & Rel) != 0);
                Rel = Convert.ToByte(Rel << 1);
                Infos.Relais4 = ((this.EtatRelais & Rel) != 0);
                Rel = Convert.ToByte(Rel << 1);
                Infos.Relais5 = ((this.EtatRelais & Rel) != 0);
                Rel = Convert.ToByte(Rel << 1);
                Infos.Relais6 = ((this.EtatRelais & Rel) != 0);
                Rel = Convert.ToByte(Rel << 1);
                Infos.Relais7 = ((this.EtatRelais & Rel) != 0);
                Rel = Convert.ToByte(Rel << 1);
                Infos.Relais8 = ((this.EtatRelais & Rel) != 0);
                //On retourne le resultat
                return Infos;
        }

        /// <summary>
        /// Only sends a frame when the bit is currently set. In that case XOR always clears it; for
        /// relay 3, Rel is 0x04.
        /// </summary>
        public void FermerRelais(int Relais)
        {
            //Variable temporaire representant un relais
            System.Byte Rel = 0x01;
            //Petite secu : on test l'argument!
            if ((Relais < 1) || (Relais > 8))
                throw new System.ArgumentOutOfRangeException("Relais", Relais, "Le numéro du relais doit êre compris entre 1 et 8");
            //Transformation du numero de relais en son 'index binaire'
            Rel = Convert.ToByte(Rel << (Relais - 1));
            //On test si le relais est ouvert ou fermé :
            if ((this.EtatRelais & Rel) != 0)
            {
                //Le relais est ouvert...
                //on le ferme :
                this.EtatRelais = Convert.ToByte(Rel ^ this.EtatRelais); //Et on envoi le nouvel etat
                //On envoi les informations... 
                base.SendImmediate(42); base.SendImmediate(42); base.SendImmediate(this.EtatRelais);
                // The frame is not flushed here, unlike in Infos.
                base.SendImmediate(35);
            }
        }

        /// <summary>
        /// Only sends a frame when the bit is clear. OR then sets it, and calling again with the
        /// same relay sends nothing.
        /// </summary>
        public void OuvrirRelais(int Relais)
        {
            //Variable temporaire representant un relais
            System.Byte Rel = 0x01;
            //Petite secu : on test l'argument!
            if ((Relais < 1)||(Relais > 8))
                throw new System.ArgumentOutOfRangeException("Relais", Relais , "Le numéro du relais doit être compris entre 1 et 8");
            //Transformation du numero de relais en son 'index binaire'
            Rel = Convert.ToByte(Rel << (Relais - 1));
            //On test si le relais est ouvert ou fermé :
            if ((this.EtatRelais & Rel) == 0)
            {
                //Le relais est fermé...
                //on l'ouvre :
                this.EtatRelais = Convert.ToByte(Rel | this.EtatRelais); //Et on envoi le nouvel etat
                //On envoi les informations... 
                base.SendImmediate(42); base.SendImmediate(42); base.SendImmediate(this.EtatRelais);
                // The frame is not flushed here, unlike in Infos.
                base.SendImmediate(35);
            }
        }
    }
}
