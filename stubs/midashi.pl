# Stand-in for midashi.pl, Pickup3's heading extraction (F_PickUp3MidashiPerl): midashi.pl IN OUT TABLE
# TABLE has one Perl pattern a line (blank lines and lines starting with # are skipped). Each input
# line, its tags removed, that matches one of them gives a line 見出し<TAB>page. A page begins at
# <C POSI ... p=N,...> (N = nombre; a tag on the line counts for it); before the first one it is page 1.
# UTF-8 in and out, read as characters so that patterns may hold Japanese.
use open ':encoding(UTF-8)';
my ($in, $out, $table) = @ARGV;
open my $tb, '<', $table or die "$table: $!\n";
my @pat = map { s/\r?\n\z//; qr/$_/ } grep { !/^#/ && /\S/ } <$tb>;
open my $i, '<', $in or die "$in: $!\n";
open my $o, '>', $out or die "$out: $!\n";
my $p = 1;
while (<$i>) {
    s/\r?\n\z//;
    $p = $1 while /<C POSI[^>]*?p=(\d+)/g;
    (my $s = $_) =~ s/<[^>]*>//g;
    print $o "$s\t$p\n" if grep { $s =~ $_ } @pat;
}
