# Stand-in for mokuji.pl, Pickup3's contents extraction (F_PickUp3MokujiPerl): mokuji.pl IN OUT
# Every <C CNTn>目次文字列<C /CNTn> (n 0-9) gives a line n<TAB>目次文字列<TAB>page, in text order.
# A page begins at <C POSI ... p=N,...> (N = nombre); text before the first one is page 1. UTF-8 in and out.
my ($in, $out) = @ARGV;
open my $i, '<', $in or die "$in: $!\n";
my $t = do { local $/; <$i> };
open my $o, '>', $out or die "$out: $!\n";
my $p = 1;
while ($t =~ /<C POSI[^>]*?p=(\d+)[^>]*>|<C CNT(\d)>(.*?)<C \/CNT\2>/gs) {
    if (defined $1) { $p = $1 } else { print $o "$2\t$3\t$p\n" }
}
