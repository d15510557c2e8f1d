# Stand-in for sakuin.pl, Pickup3's index extraction (F_PickUp3SakuinPerl): sakuin.pl IN OUT
# Every <C IDXn "読み">索引文字列<C /IDXn> (n 0-9) gives a line 索引文字列<TAB>読み<TAB>page, sorted by
# reading (text order among equal readings). A page begins at <C POSI ... p=N,...> (N = nombre);
# text before the first one is page 1. UTF-8 in and out.
use sort 'stable';
my ($in, $out) = @ARGV;
open my $i, '<', $in or die "$in: $!\n";
my $t = do { local $/; <$i> };
my ($p, @e) = (1);
while ($t =~ /<C POSI[^>]*?p=(\d+)[^>]*>|<C IDX(\d) "([^"]*)">(.*?)<C \/IDX\2>/gs) {
    if (defined $1) { $p = $1 } else { push @e, [$4, $3, $p] }
}
open my $o, '>', $out or die "$out: $!\n";
print $o join("\t", @$_), "\n" for sort { $a->[1] cmp $b->[1] } @e;
