# Stand-in for style.pl, Pickup3's koma-name list from a style file (F_PickUp3KomaPerl): style.pl STY OUT
# A style file is text with one section a style: a heading line [種類 名前] (種類 KOMA for a koma,
# others such as PARA or CHAR for other styles) followed by its settings as key=value lines (README.md).
# Writes the names of the koma it defines, one a line. UTF-8 in and out.
my ($in, $out) = @ARGV;
open my $i, '<', $in or die "$in: $!\n";
open my $o, '>', $out or die "$out: $!\n";
while (<$i>) { print $o "$1\n" if /^\[KOMA\s+(.*?)\]\s*$/ }
