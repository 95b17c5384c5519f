Namespace Cadenas
''' <summary>
''' Friend makes this visible only inside this assembly. The class holds a fixed sample text and no
''' state.
''' </summary>
Friend Class TextoLargoParaPruebas

    ''' <summary>
    ''' This is private, so the class is used only through Generar.
    ''' </summary>
    Private Sub New()

    End Sub
    ''' <summary>
    ''' This returns the same text on every call. Letters such as ó and ñ, and the sign ¿, lie above
    ''' U+007F but below U+0100. They therefore pass through the Latin-1 helpers while going beyond
    ''' ASCII. Any expected value derived from this text must be recomputed if a line here changes.
    ''' </summary>
    Public Shared Function Generar() As String

        'http://www.ibm.com/developerworks/ssa/library/us-rssbuild/index.html

        Using salida As New System.IO.StringWriter(Globalization.CultureInfo.CurrentCulture)

            ' Each line ends with the writer's NewLine, which defaults to Environment.NewLine, so
            ' the exact length and bytes follow that setting. The text starts with an empty line.
            salida.WriteLine("")
            ' After the leading empty line, the title comes next, so the returned string always
            ' starts with one NewLine sequence before the word Una. The culture passed to the
            ' writer only affects how formattable values are written. Every call here passes a
            ' String, so the output is the same under any culture.
            salida.WriteLine("Una breve historia de RSS ")
            ' WriteLine("") writes only the NewLine sequence. Together with the title's own line
            ' break, this leaves two breaks in a row: with a CR LF NewLine the title ends as "RSS
            ' " followed by CR LF CR LF.
            salida.WriteLine("")
            ' Several lines end in a space before the line break. Trimming them changes the
            ' returned text.
            salida.WriteLine("¿De dónde viene RSS? ¿Cuánto tiempo lleva entre nosotros? RSS ha tenido bastantes historias, algunas de las cuales entran en la categoría de folclore, con lo cual no puedo garantizar que mi comprensión de la historia de RSS sea cien por cien perfecta. De hecho, incluso el significado de RSS ha cambiado a lo largo de los años. Hay tres significados de RSS según la versión en la que introducidos: ")
            ' The leading asterisk and space are literal characters. The writer applies no list or
            ' markup handling, so each bullet is just one more line in the string.
            salida.WriteLine("* Rich Site Summary (Compendio enriquecido de sitios) para la versión 0.91 de RSS. ")
            ' This bullet line ends with a space and then NewLine, like its neighbours, so a split
            ' on NewLine yields a piece whose last character is a space.
            salida.WriteLine("* RDF Site Summary (Compendio RDF de sitios) para la versión 0.90 y la versión 1.0. ")
            ' The slash is an ordinary ASCII character. It is copied unchanged like every other
            ' character in these literals.
            salida.WriteLine("* Real/y Simple Syndication (Sindicación realmente sencilla) para la versión 2.0 de RSS. ")
            salida.WriteLine("Hoy en día, la nomenclatura más aceptada es la última. ")
            ' Each WriteLine emits its whole argument as one line, however long, because the
            ' writer never wraps text. This paragraph alone therefore contributes a single line
            ' holding accented vowels such as é, í and á in the range above ASCII.
            salida.WriteLine("Así pues, ¿de dónde viene la idea de la sindicación? (suscripción al contenido de un sitio). Ya antes de RSS, existían otros formatos (podrían llamarse lenguajes) que soportaban la sindicación. Puede que recuerde el formato CDF (Channel Definition Format, formato de definición de canales) de Microsoft, con el que funcionaba la característica de canales activos de Internet Explorer. Utilizando CDF podíamos suscribirnos a varios sitios con publicaciones online. Internet Explorer comprobaba estas publicaciones de forma regular y descargaba los nuevos datos a medida que estaban disponibles. CDF se introdujo en 1997 y, en el mismo año, un desarrollador de Userland.com llamado Dave Winer, introdujo su propio formato de sindicación basado en XML en su blog de noticias Scripting News. Userland.com, cuya primera aparición tuvo lugar en 1997, se especializó en software para publicaciones Web y ha dejado una profunda huella en la historia de RSS. ")
            ' Digits, periods and spaces inside the version numbers are kept exactly as written
            ' here. Any check that compares against a stored value depends on each of these
            ' characters.
            salida.WriteLine("La primera versión verdadera de RSS fue creada por Dan Libby de Netscape. Creada en 1999, se convirtió en la versión 0.90 (diseñada para emplearse en el portal de My Netscape). Enjulio de 1999, la versión 0.90 se modificó dando lugar a la aparición de la primera versión popular, la 0.9 1. En ese momento, RSS se traducía conocía con el nombre de Rich Site Summary (Compendio enriquecido de sitios). La versión 0.91 adoptó parte del formato de Dave Winer y se convirtió en una de las principales versiones de RSS. ")
            salida.WriteLine("Sin embargo, Netscape abandonó RSS no mucho después de eso dado que a pesar de que tenía algún uso, nadie quería hacerse cargo de él. El resultado fue el caos, como cabía esperar. Y esto fue lo que sucedió: apareció una lista de correo llamada RSS-DEV que se hizo muy popular. Al mismo tiempo, Dave Winer creó una versión modificada de RSS 0.9 1, que ya se había utilizado en el software de Userland. ")
            ' The slashes, colons and parentheses in this line are ASCII. Its bytes differ between
            ' ASCII and Latin-1 only at the accented letters.
            salida.WriteLine("Con el tiempo, las aproximaciones de RSS del grupo RSS-DEV y de Dave Winer fueron divergiendo, hecho que se dio a conocer en el mundillo con el nombre de bifurcación RSS. El grupo RSS-DEV creó la versión 1.0 de RSS en diciembre de 2000. Esta versión se alejaba bastante de las versiones anteriores y estaba fuertemente ligada al lenguaje Resource Description Format (Formato de descripción de recursos) basado en XML o en RDF (http://www.w3.org/TR/rdf-primer/), especialmente en la extensión RDF de Dublin Core (http://dublincore.org/). Así pues, RSS tomó el nombre de RDF Site Summary (Compendio RDF de sitios). ")
            salida.WriteLine("Sólo tres semanas después del anuncio de RSS 1.0, Dave Winer lanzó la versión 0.92 de RSS. RSS 1.0 fue también una versión importante, pero su sintaxis fue tan diferente de las otras versiones de RSS que la gente la encontró demasiado difícil de utilizar. ")
            ' The order of the WriteLine calls fixes the order of the paragraphs in the result.
            ' Moving a line changes the returned string even if its characters stay the same.
            salida.WriteLine("Entonces, las cosas se pusieron bastante turbulentas. En abril de 2001, Dave RS Winer lanzó RSS 0.93, similar a la versión 0.92. En agosto de 2001, apareció ni un borrador de la versión 0.94, que eliminaba los cambios realizados en la versión 0.93 e introducía unos cuantos cambios menores. ")
            salida.WriteLine("Finalmente, en septiembre de 2002, Dave Winer lanzó un sucesor de la versión 0.92 conocida como versión 2.0, ya que el nombre de versión 1.0 estaba ya cogido. En ese momento, RSS comenzó a conocerse como Real y Simple Syndication (Sindicación realmente sencilla). De hecho, las cosas se complicaron bastante ya que aparecieron varias versiones de RSS 2.0, aunque ahora ya se han estabilizado. RSS 2.0 era una ampliación de RSS 0.92, e incluía formas de que los usuarios ampliaran RSS por ellos mismos. RSS 2.0 se ha convertido en la principal versión de RSS. ")
            ' The ampersand is written as a plain character. StringWriter performs no escaping, so
            ' it appears unchanged in the returned text.
            salida.WriteLine("En julio de 2003, Dave Winer transmitió la propiedad de RSS 2.0 al Berkman Center for Internet & Society de la Harvard Law School (en la dirección http://cyber.law.harvard.edu/), donde se encontraba trabajando en ese momento. Esta acción calmó las aguas en gran medida, y RSS 2.0 se estabilizó desde entonces. ")
            ' Sólo carries the accented ó, one of the characters above U+007F but below U+0100
            ' that this text exists to include.
            salida.WriteLine("Pero siguieron sucediendo cosas con RSS. En enero de 2005, Sean B. Palmer y Christopher Schmidt lanzaron un borrador de RSS 1 .1, que simplificaba el lenguaje en cierta medida. Sin embargo, en el momento de escribir este libro, RSS 1.1 todavía no había despegado. En noviembre de 2005, Microsoft propuso algunas extensiones de RSS, llamadas de forma informal Real Simple Synchronization (Sincronización sencilla real). ")
            ' This is the longest remaining paragraph before the closing one. Together with the
            ' others, it makes the total length large enough to span many blocks in code that
            ' processes the text in fixed-size pieces.
            salida.WriteLine("Hace aproximadamente unos cinco años varios desarrolladores, entre los que se encontraba Sam Ruby, ofrecieron al mundo un nuevo formato que se llamó Atom (primero fue conocido como Echo, luego como Pie y, finalmente, como Atom) como sustituto del formato RSS. Atom está basado en XML, pero es bastante más difícil de aprender y es más complejo que RSS. Atom mejora RSS añadiendo capacidades de internacionalización, estandarizando la sintaxis y permitiendo que los usuarios añadan sus propias características. Sin embargo, Atom todavía tiene que realizar un largo camino, en comparación con RSS. ")
            ' The last line also gets a NewLine, so the result ends with a line break. With 19
            ' WriteLine calls in all, the string holds 19 NewLine sequences: 38 characters when
            ' NewLine is CR LF, 19 when it is LF.
            salida.WriteLine("Así, como puede ver, el desarrollo de RSS sigue en marcha, pero la situación se ha estabilizado. Hoy en día, las versiones 0.91, 1.0 y 2.0, así como Atom se utilizan con gran profusión. Estos son los formatos que estudiaremos en este libro. ")

            ' ToString builds the result before the Using block disposes the writer.
            salida.Flush()

            ' ToString returns the whole accumulated buffer with nothing trimmed, so the leading
            ' empty line, the trailing spaces and the final line break all stay in the result.
            Return salida.ToString

        End Using

    End Function
End Class
End Namespace
